/*
 * Builds one prebuilt model whose presets are a hand-written table of labelled group and channel
 * slots, then registers it. Shure_ULX_J1_Groups creates a clsSystem and sets its tuning limits,
 * text labels, fixed ModelID and edition flags. It then fills a 1-based udtPresets array with 191
 * label and frequency pairs spread over ten groups, passes the array to LoadPresets, and adds the
 * object to the shared Program.PresetModels collection. Unlike the stepped builders Shure_ULXD_J50
 * and Shure_AD_G57_US, no loop or step size produces these values. Group sizes, index ranges and
 * range limits stay consistent only through the literal assignments themselves.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {

        /// <summary>
        /// Builds the ULX "J1 Groups" model and registers it in Program.PresetModels. It is private
        /// and static with no parameters, so it must be reached from elsewhere in this class, and
        /// each call adds another instance with the same ModelID.
        /// </summary>
        private static void Shure_ULX_J1_Groups()
        {
            // Every property is set before LoadPresets and registration, so the registered object
            // is already complete when it is added.
            DRALAVIA.clsSystem obj = new clsSystem();
            // Convert.ToDecimal(float) keeps at most seven significant digits, so 554.025f becomes
            // exactly 554.025m rather than the float's binary approximation. Any literal given
            // more than seven significant digits would be rounded.
            obj.LowerRangeLimit = Convert.ToDecimal(554.025f);
            // Preset G3, C20 sits exactly on this upper limit (589.975), and G5, C1 sits exactly
            // on the lower limit (554.025). Narrowing either limit would put those presets outside
            // the tuning range.
            obj.UpperRangeLimit = Convert.ToDecimal(589.975f);
            // Make, Model and Range are stored exactly as written. Nothing in this method derives
            // them from the presets or the limits, so editing one changes only the text the model
            // carries.
            obj.Make = "Shure";
            obj.Model = "ULX";
            obj.Range = "J1 Groups";
            // The same model always registers with this fixed ModelID. Changing it would make this
            // model look like a different one to anything that matches models by ID.
            obj.ModelID = new Guid("{0FF1AC3E-5747-4090-BA3F-B2F92410B2C5}");
            // Both flags are set true, as in Shure_ULXD_J50 and Shure_AD_G57_US, so this
            // table-based model is marked the same way as those stepped models wherever the flags
            // are read.
            obj.IsPrebuilt = true;
            obj.IsBasicEdition = true;

            // The array has 192 slots, but only indices 1 through 191 are assigned below. Slot 0
            // keeps the default struct value, with Ch null and Freq 0. Adding a preset means
            // growing this size and continuing the index run without gaps.
            DRALAVIA.udtPresets[] arrPresets = new udtPresets[192];


            // Ch is a display label in the form "G<group>, C<channel>". Nothing here parses it, so
            // the group and channel are carried only as text.
            arrPresets[1].Ch = "G1, C1";
            // G1 fills indices 1 to 21 and runs from 556.375 up to 589.95. Every group in the
            // table is written in ascending frequency order. Nothing in this method sorts or
            // checks that order, so keeping it depends on where a new entry is typed.
            arrPresets[1].Freq = Convert.ToDecimal(556.375f);
            arrPresets[2].Ch = "G1, C2";
            arrPresets[2].Freq = Convert.ToDecimal(557.425f);
            arrPresets[3].Ch = "G1, C3";
            arrPresets[3].Freq = Convert.ToDecimal(558.825f);
            arrPresets[4].Ch = "G1, C4";
            // Two-decimal values such as 559.95 still fall on a 0.025 spacing (559.95 = 22398 ×
            // 0.025). Every frequency in this table, including both range limits (554.025 = 22161
            // × 0.025 and 589.975 = 23599 × 0.025), is a whole multiple of 0.025.
            arrPresets[4].Freq = Convert.ToDecimal(559.95f);
            arrPresets[5].Ch = "G1, C5";
            arrPresets[5].Freq = Convert.ToDecimal(560.55f);
            arrPresets[6].Ch = "G1, C6";
            arrPresets[6].Freq = Convert.ToDecimal(562.025f);
            arrPresets[7].Ch = "G1, C7";
            arrPresets[7].Freq = Convert.ToDecimal(562.975f);
            arrPresets[8].Ch = "G1, C8";
            arrPresets[8].Freq = Convert.ToDecimal(566.25f);
            arrPresets[9].Ch = "G1, C9";
            arrPresets[9].Freq = Convert.ToDecimal(568.225f);
            arrPresets[10].Ch = "G1, C10";
            arrPresets[10].Freq = Convert.ToDecimal(569.225f);
            arrPresets[11].Ch = "G1, C11";
            arrPresets[11].Freq = Convert.ToDecimal(570.725f);
            arrPresets[12].Ch = "G1, C12";
            arrPresets[12].Freq = Convert.ToDecimal(571.475f);
            arrPresets[13].Ch = "G1, C13";
            // No G1 channel lies between 571.475 and 577.025. That 5.55 jump is the widest gap
            // between neighbouring channels in G1.
            arrPresets[13].Freq = Convert.ToDecimal(577.025f);
            arrPresets[14].Ch = "G1, C14";
            arrPresets[14].Freq = Convert.ToDecimal(580.525f);
            arrPresets[15].Ch = "G1, C15";
            arrPresets[15].Freq = Convert.ToDecimal(581.75f);
            arrPresets[16].Ch = "G1, C16";
            arrPresets[16].Freq = Convert.ToDecimal(583.625f);
            arrPresets[17].Ch = "G1, C17";
            arrPresets[17].Freq = Convert.ToDecimal(587f);
            arrPresets[18].Ch = "G1, C18";
            // 587 and 587.425 are 0.425 apart, the closest pair in G1. 588.85 and 589.275 further
            // up share the same 0.425 spacing.
            arrPresets[18].Freq = Convert.ToDecimal(587.425f);
            arrPresets[19].Ch = "G1, C19";
            arrPresets[19].Freq = Convert.ToDecimal(588.85f);
            arrPresets[20].Ch = "G1, C20";
            arrPresets[20].Freq = Convert.ToDecimal(589.275f);
            arrPresets[21].Ch = "G1, C21";
            // G1 is the only group with a C21. Group sizes run 21, then 20 each for G2 through G5,
            // then 18 each for G6 through G10. That gives 21 + 80 + 90 = 191 filled slots,
            // matching indices 1 to 191.
            arrPresets[21].Freq = Convert.ToDecimal(589.95f);
            // Each new group restarts at C1 while the array index keeps counting. For example, G2,
            // C1 is index 22, right after G1, C21 at index 21.
            arrPresets[22].Ch = "G2, C1";
            // G2 starts lower than G1, at 554.55 rather than 556.375, so the first channel of each
            // group does not share a common starting frequency.
            arrPresets[22].Freq = Convert.ToDecimal(554.55f);
            arrPresets[23].Ch = "G2, C2";
            arrPresets[23].Freq = Convert.ToDecimal(555.4f);
            arrPresets[24].Ch = "G2, C3";
            arrPresets[24].Freq = Convert.ToDecimal(555.875f);
            arrPresets[25].Ch = "G2, C4";
            arrPresets[25].Freq = Convert.ToDecimal(558.2f);
            arrPresets[26].Ch = "G2, C5";
            arrPresets[26].Freq = Convert.ToDecimal(558.725f);
            arrPresets[27].Ch = "G2, C6";
            arrPresets[27].Freq = Convert.ToDecimal(559.875f);
            arrPresets[28].Ch = "G2, C7";
            arrPresets[28].Freq = Convert.ToDecimal(562.525f);
            arrPresets[29].Ch = "G2, C8";
            arrPresets[29].Freq = Convert.ToDecimal(563.325f);
            arrPresets[30].Ch = "G2, C9";
            arrPresets[30].Freq = Convert.ToDecimal(564.725f);
            arrPresets[31].Ch = "G2, C10";
            arrPresets[31].Freq = Convert.ToDecimal(565.6f);
            arrPresets[32].Ch = "G2, C11";
            // G2 has no channel between 565.6 and 578.075, a gap of 12.475 between C10 and C11.
            arrPresets[32].Freq = Convert.ToDecimal(578.075f);
            arrPresets[33].Ch = "G2, C12";
            arrPresets[33].Freq = Convert.ToDecimal(578.65f);
            arrPresets[34].Ch = "G2, C13";
            arrPresets[34].Freq = Convert.ToDecimal(580.775f);
            arrPresets[35].Ch = "G2, C14";
            // 581.75 also appears as G1, C15 at index 15. The same frequency can occur in several
            // groups, so frequency alone does not identify a single preset.
            arrPresets[35].Freq = Convert.ToDecimal(581.75f);
            arrPresets[36].Ch = "G2, C15";
            arrPresets[36].Freq = Convert.ToDecimal(582.35f);
            arrPresets[37].Ch = "G2, C16";
            arrPresets[37].Freq = Convert.ToDecimal(584.375f);
            arrPresets[38].Ch = "G2, C17";
            arrPresets[38].Freq = Convert.ToDecimal(587.5f);
            arrPresets[39].Ch = "G2, C18";
            arrPresets[39].Freq = Convert.ToDecimal(588.375f);
            arrPresets[40].Ch = "G2, C19";
            arrPresets[40].Freq = Convert.ToDecimal(588.8f);
            arrPresets[41].Ch = "G2, C20";
            arrPresets[41].Freq = Convert.ToDecimal(589.725f);
            // G3 starts here at index 42, after G2's twenty entries at indices 22 to 41.
            arrPresets[42].Ch = "G3, C1";
            // G3 spans indices 42 to 61 and is the only group that reaches UpperRangeLimit. Its C1
            // at 556.325 sits 0.05 below G1, C1.
            arrPresets[42].Freq = Convert.ToDecimal(556.325f);
            arrPresets[43].Ch = "G3, C2";
            arrPresets[43].Freq = Convert.ToDecimal(556.775f);
            arrPresets[44].Ch = "G3, C3";
            arrPresets[44].Freq = Convert.ToDecimal(558.05f);
            arrPresets[45].Ch = "G3, C4";
            arrPresets[45].Freq = Convert.ToDecimal(558.7f);
            arrPresets[46].Ch = "G3, C5";
            arrPresets[46].Freq = Convert.ToDecimal(562.4f);
            arrPresets[47].Ch = "G3, C6";
            arrPresets[47].Freq = Convert.ToDecimal(563.35f);
            arrPresets[48].Ch = "G3, C7";
            arrPresets[48].Freq = Convert.ToDecimal(563.775f);
            arrPresets[49].Ch = "G3, C8";
            arrPresets[49].Freq = Convert.ToDecimal(564.775f);
            arrPresets[50].Ch = "G3, C9";
            arrPresets[50].Freq = Convert.ToDecimal(567.525f);
            arrPresets[51].Ch = "G3, C10";
            // 574.8 is the only G3 channel between 567.525 and 579.775. Without it, that stretch
            // would be an empty 12.25.
            arrPresets[51].Freq = Convert.ToDecimal(574.8f);
            arrPresets[52].Ch = "G3, C11";
            arrPresets[52].Freq = Convert.ToDecimal(579.775f);
            arrPresets[53].Ch = "G3, C12";
            arrPresets[53].Freq = Convert.ToDecimal(580.625f);
            arrPresets[54].Ch = "G3, C13";
            arrPresets[54].Freq = Convert.ToDecimal(581.1f);
            arrPresets[55].Ch = "G3, C14";
            arrPresets[55].Freq = Convert.ToDecimal(582.8f);
            arrPresets[56].Ch = "G3, C15";
            arrPresets[56].Freq = Convert.ToDecimal(583.6f);
            arrPresets[57].Ch = "G3, C16";
            arrPresets[57].Freq = Convert.ToDecimal(584.025f);
            arrPresets[58].Ch = "G3, C17";
            arrPresets[58].Freq = Convert.ToDecimal(587.85f);
            arrPresets[59].Ch = "G3, C18";
            arrPresets[59].Freq = Convert.ToDecimal(588.7f);
            arrPresets[60].Ch = "G3, C19";
            arrPresets[60].Freq = Convert.ToDecimal(589.125f);
            arrPresets[61].Ch = "G3, C20";
            // This value equals UpperRangeLimit, so any range check that excludes its endpoints
            // would reject this preset.
            arrPresets[61].Freq = Convert.ToDecimal(589.975f);
            // G4 occupies indices 62 to 81, twenty entries, and ends at 588.625, below the top
            // channels of G1, G2 and G3.
            arrPresets[62].Ch = "G4, C1";
            // 555.4 is the same as G2, C2 at index 23. This is another frequency repeated across
            // groups.
            arrPresets[62].Freq = Convert.ToDecimal(555.4f);
            arrPresets[63].Ch = "G4, C2";
            arrPresets[63].Freq = Convert.ToDecimal(555.85f);
            arrPresets[64].Ch = "G4, C3";
            arrPresets[64].Freq = Convert.ToDecimal(556.675f);
            arrPresets[65].Ch = "G4, C4";
            arrPresets[65].Freq = Convert.ToDecimal(557.075f);
            arrPresets[66].Ch = "G4, C5";
            arrPresets[66].Freq = Convert.ToDecimal(559.15f);
            arrPresets[67].Ch = "G4, C6";
            arrPresets[67].Freq = Convert.ToDecimal(559.775f);
            arrPresets[68].Ch = "G4, C7";
            arrPresets[68].Freq = Convert.ToDecimal(563.275f);
            arrPresets[69].Ch = "G4, C8";
            arrPresets[69].Freq = Convert.ToDecimal(564.925f);
            arrPresets[70].Ch = "G4, C9";
            arrPresets[70].Freq = Convert.ToDecimal(565.325f);
            arrPresets[71].Ch = "G4, C10";
            arrPresets[71].Freq = Convert.ToDecimal(566.15f);
            arrPresets[72].Ch = "G4, C11";
            arrPresets[72].Freq = Convert.ToDecimal(567.775f);
            arrPresets[73].Ch = "G4, C12";
            arrPresets[73].Freq = Convert.ToDecimal(568.55f);
            arrPresets[74].Ch = "G4, C13";
            // G4 skips from 568.55 to 579.325, a 10.775 gap between C12 and C13.
            arrPresets[74].Freq = Convert.ToDecimal(579.325f);
            arrPresets[75].Ch = "G4, C14";
            arrPresets[75].Freq = Convert.ToDecimal(580.8f);
            arrPresets[76].Ch = "G4, C15";
            // 582.75 appears again as G8, C15 at index 152, with the same channel number in a
            // different group.
            arrPresets[76].Freq = Convert.ToDecimal(582.75f);
            arrPresets[77].Ch = "G4, C16";
            arrPresets[77].Freq = Convert.ToDecimal(584.3f);
            arrPresets[78].Ch = "G4, C17";
            arrPresets[78].Freq = Convert.ToDecimal(585.275f);
            arrPresets[79].Ch = "G4, C18";
            arrPresets[79].Freq = Convert.ToDecimal(587.225f);
            arrPresets[80].Ch = "G4, C19";
            arrPresets[80].Freq = Convert.ToDecimal(588.175f);
            arrPresets[81].Ch = "G4, C20";
            arrPresets[81].Freq = Convert.ToDecimal(588.625f);
            // G5 occupies indices 82 to 101 and is the last group with twenty channels. It holds
            // the lowest frequency in the whole table.
            arrPresets[82].Ch = "G5, C1";
            // This value equals LowerRangeLimit, so the lower bound must stay inclusive for this
            // preset to fall within range.
            arrPresets[82].Freq = Convert.ToDecimal(554.025f);
            arrPresets[83].Ch = "G5, C2";
            arrPresets[83].Freq = Convert.ToDecimal(555.775f);
            arrPresets[84].Ch = "G5, C3";
            arrPresets[84].Freq = Convert.ToDecimal(556.4f);
            arrPresets[85].Ch = "G5, C4";
            arrPresets[85].Freq = Convert.ToDecimal(558.1f);
            arrPresets[86].Ch = "G5, C5";
            arrPresets[86].Freq = Convert.ToDecimal(558.525f);
            arrPresets[87].Ch = "G5, C6";
            arrPresets[87].Freq = Convert.ToDecimal(561.825f);
            arrPresets[88].Ch = "G5, C7";
            arrPresets[88].Freq = Convert.ToDecimal(566.3f);
            arrPresets[89].Ch = "G5, C8";
            arrPresets[89].Freq = Convert.ToDecimal(566.85f);
            arrPresets[90].Ch = "G5, C9";
            arrPresets[90].Freq = Convert.ToDecimal(568.525f);
            arrPresets[91].Ch = "G5, C10";
            arrPresets[91].Freq = Convert.ToDecimal(568.975f);
            arrPresets[92].Ch = "G5, C11";
            // 572.825 here and 574.925 two entries later put two G5 channels inside the stretches
            // that G1, G2 and G4 leave empty.
            arrPresets[92].Freq = Convert.ToDecimal(572.825f);
            arrPresets[93].Ch = "G5, C12";
            arrPresets[93].Freq = Convert.ToDecimal(574.925f);
            arrPresets[94].Ch = "G5, C13";
            arrPresets[94].Freq = Convert.ToDecimal(578.175f);
            arrPresets[95].Ch = "G5, C14";
            arrPresets[95].Freq = Convert.ToDecimal(580.225f);
            arrPresets[96].Ch = "G5, C15";
            arrPresets[96].Freq = Convert.ToDecimal(581.9f);
            arrPresets[97].Ch = "G5, C16";
            arrPresets[97].Freq = Convert.ToDecimal(584.2f);
            arrPresets[98].Ch = "G5, C17";
            arrPresets[98].Freq = Convert.ToDecimal(584.75f);
            arrPresets[99].Ch = "G5, C18";
            arrPresets[99].Freq = Convert.ToDecimal(586.175f);
            arrPresets[100].Ch = "G5, C19";
            arrPresets[100].Freq = Convert.ToDecimal(586.85f);
            arrPresets[101].Ch = "G5, C20";
            arrPresets[101].Freq = Convert.ToDecimal(588.6f);
            // From G6 onward, each group has 18 channels instead of 20.
            arrPresets[102].Ch = "G6, C1";
            // G6, C1 at 554.1 is only 0.075 above LowerRangeLimit. G6 covers indices 102 to 119.
            arrPresets[102].Freq = Convert.ToDecimal(554.1f);
            arrPresets[103].Ch = "G6, C2";
            arrPresets[103].Freq = Convert.ToDecimal(554.625f);
            arrPresets[104].Ch = "G6, C3";
            arrPresets[104].Freq = Convert.ToDecimal(556.5f);
            arrPresets[105].Ch = "G6, C4";
            arrPresets[105].Freq = Convert.ToDecimal(557.475f);
            arrPresets[106].Ch = "G6, C5";
            // 557.95 recurs as G7, C3 at index 122.
            arrPresets[106].Freq = Convert.ToDecimal(557.95f);
            arrPresets[107].Ch = "G6, C6";
            arrPresets[107].Freq = Convert.ToDecimal(562.475f);
            arrPresets[108].Ch = "G6, C7";
            arrPresets[108].Freq = Convert.ToDecimal(563.625f);
            arrPresets[109].Ch = "G6, C8";
            arrPresets[109].Freq = Convert.ToDecimal(564.1f);
            arrPresets[110].Ch = "G6, C9";
            arrPresets[110].Freq = Convert.ToDecimal(566.1f);
            arrPresets[111].Ch = "G6, C10";
            arrPresets[111].Freq = Convert.ToDecimal(566.55f);
            arrPresets[112].Ch = "G6, C11";
            arrPresets[112].Freq = Convert.ToDecimal(577.15f);
            // G6 jumps from 566.55 to 577.15 between C10 and C11, a gap of 10.6.
            arrPresets[113].Ch = "G6, C12";
            arrPresets[113].Freq = Convert.ToDecimal(579.575f);
            arrPresets[114].Ch = "G6, C13";
            arrPresets[114].Freq = Convert.ToDecimal(580.85f);
            arrPresets[115].Ch = "G6, C14";
            arrPresets[115].Freq = Convert.ToDecimal(581.35f);
            arrPresets[116].Ch = "G6, C15";
            arrPresets[116].Freq = Convert.ToDecimal(582.625f);
            arrPresets[117].Ch = "G6, C16";
            arrPresets[117].Freq = Convert.ToDecimal(583.525f);
            arrPresets[118].Ch = "G6, C17";
            arrPresets[118].Freq = Convert.ToDecimal(586.625f);
            arrPresets[119].Ch = "G6, C18";
            arrPresets[119].Freq = Convert.ToDecimal(587.1f);
            // The 18-channel groups follow one another without gaps: G7 at indices 120 to 137, G8
            // at 138 to 155, G9 at 156 to 173 and G10 at 174 to 191. Inserting a channel anywhere
            // shifts every later index, and the array size has to grow with it.
            arrPresets[120].Ch = "G7, C1";
            arrPresets[120].Freq = Convert.ToDecimal(555.25f);
            arrPresets[121].Ch = "G7, C2";
            arrPresets[121].Freq = Convert.ToDecimal(555.7f);
            arrPresets[122].Ch = "G7, C3";
            arrPresets[122].Freq = Convert.ToDecimal(557.95f);
            arrPresets[123].Ch = "G7, C4";
            arrPresets[123].Freq = Convert.ToDecimal(558.475f);
            arrPresets[124].Ch = "G7, C5";
            arrPresets[124].Freq = Convert.ToDecimal(559.425f);
            arrPresets[125].Ch = "G7, C6";
            arrPresets[125].Freq = Convert.ToDecimal(559.825f);
            arrPresets[126].Ch = "G7, C7";
            arrPresets[126].Freq = Convert.ToDecimal(564.95f);
            arrPresets[127].Ch = "G7, C8";
            arrPresets[127].Freq = Convert.ToDecimal(565.925f);
            arrPresets[128].Ch = "G7, C9";
            arrPresets[128].Freq = Convert.ToDecimal(566.525f);
            arrPresets[129].Ch = "G7, C10";
            arrPresets[129].Freq = Convert.ToDecimal(568.925f);
            arrPresets[130].Ch = "G7, C11";
            arrPresets[130].Freq = Convert.ToDecimal(575.575f);
            arrPresets[131].Ch = "G7, C12";
            arrPresets[131].Freq = Convert.ToDecimal(578.825f);
            arrPresets[132].Ch = "G7, C13";
            arrPresets[132].Freq = Convert.ToDecimal(580.55f);
            arrPresets[133].Ch = "G7, C14";
            arrPresets[133].Freq = Convert.ToDecimal(581.425f);
            arrPresets[134].Ch = "G7, C15";
            arrPresets[134].Freq = Convert.ToDecimal(583.05f);
            arrPresets[135].Ch = "G7, C16";
            arrPresets[135].Freq = Convert.ToDecimal(583.45f);
            arrPresets[136].Ch = "G7, C17";
            arrPresets[136].Freq = Convert.ToDecimal(586.8f);
            arrPresets[137].Ch = "G7, C18";
            // 587.65 is the highest frequency in any 18-channel group, 2.325 below
            // UpperRangeLimit. G6 tops out at 587.1, G8 at 586.55, G9 at 585.5 and G10 at 585.05.
            arrPresets[137].Freq = Convert.ToDecimal(587.65f);
            arrPresets[138].Ch = "G8, C1";
            // 554.05 is 0.025 above LowerRangeLimit, one step above the lowest preset, G5, C1.
            arrPresets[138].Freq = Convert.ToDecimal(554.05f);
            arrPresets[139].Ch = "G8, C2";
            arrPresets[139].Freq = Convert.ToDecimal(554.9f);
            arrPresets[140].Ch = "G8, C3";
            // 556.775 is also G3, C2 at index 43.
            arrPresets[140].Freq = Convert.ToDecimal(556.775f);
            arrPresets[141].Ch = "G8, C4";
            arrPresets[141].Freq = Convert.ToDecimal(557.675f);
            arrPresets[142].Ch = "G8, C5";
            arrPresets[142].Freq = Convert.ToDecimal(558.15f);
            arrPresets[143].Ch = "G8, C6";
            arrPresets[143].Freq = Convert.ToDecimal(561.8f);
            arrPresets[144].Ch = "G8, C7";
            arrPresets[144].Freq = Convert.ToDecimal(562.675f);
            arrPresets[145].Ch = "G8, C8";
            arrPresets[145].Freq = Convert.ToDecimal(564.325f);
            arrPresets[146].Ch = "G8, C9";
            arrPresets[146].Freq = Convert.ToDecimal(564.8f);
            arrPresets[147].Ch = "G8, C10";
            arrPresets[147].Freq = Convert.ToDecimal(566.425f);
            arrPresets[148].Ch = "G8, C11";
            // G8 jumps 8.45 from 569.1 to 577.55 between C11 and C12.
            arrPresets[148].Freq = Convert.ToDecimal(569.1f);
            arrPresets[149].Ch = "G8, C12";
            arrPresets[149].Freq = Convert.ToDecimal(577.55f);
            arrPresets[150].Ch = "G8, C13";
            arrPresets[150].Freq = Convert.ToDecimal(578.425f);
            arrPresets[151].Ch = "G8, C14";
            arrPresets[151].Freq = Convert.ToDecimal(582.275f);
            arrPresets[152].Ch = "G8, C15";
            arrPresets[152].Freq = Convert.ToDecimal(582.75f);
            arrPresets[153].Ch = "G8, C16";
            arrPresets[153].Freq = Convert.ToDecimal(584.925f);
            arrPresets[154].Ch = "G8, C17";
            arrPresets[154].Freq = Convert.ToDecimal(585.35f);
            arrPresets[155].Ch = "G8, C18";
            arrPresets[155].Freq = Convert.ToDecimal(586.55f);
            arrPresets[156].Ch = "G9, C1";
            // 554.1 repeats G6, C1 at index 102, and 554.05 at G10, C1 repeats G8, C1 at index
            // 138.
            arrPresets[156].Freq = Convert.ToDecimal(554.1f);
            arrPresets[157].Ch = "G9, C2";
            arrPresets[157].Freq = Convert.ToDecimal(556.625f);
            arrPresets[158].Ch = "G9, C3";
            arrPresets[158].Freq = Convert.ToDecimal(557.375f);
            arrPresets[159].Ch = "G9, C4";
            arrPresets[159].Freq = Convert.ToDecimal(559.725f);
            arrPresets[160].Ch = "G9, C5";
            arrPresets[160].Freq = Convert.ToDecimal(561.225f);
            arrPresets[161].Ch = "G9, C6";
            arrPresets[161].Freq = Convert.ToDecimal(561.7f);
            arrPresets[162].Ch = "G9, C7";
            arrPresets[162].Freq = Convert.ToDecimal(563.3f);
            arrPresets[163].Ch = "G9, C8";
            arrPresets[163].Freq = Convert.ToDecimal(564.3f);
            arrPresets[164].Ch = "G9, C9";
            arrPresets[164].Freq = Convert.ToDecimal(567.75f);
            arrPresets[165].Ch = "G9, C10";
            arrPresets[165].Freq = Convert.ToDecimal(572.95f);
            arrPresets[166].Ch = "G9, C11";
            arrPresets[166].Freq = Convert.ToDecimal(575.125f);
            arrPresets[167].Ch = "G9, C12";
            arrPresets[167].Freq = Convert.ToDecimal(577.7f);
            arrPresets[168].Ch = "G9, C13";
            arrPresets[168].Freq = Convert.ToDecimal(579.45f);
            arrPresets[169].Ch = "G9, C14";
            arrPresets[169].Freq = Convert.ToDecimal(579.875f);
            arrPresets[170].Ch = "G9, C15";
            // 580.775 also appears as G2, C13 at index 34.
            arrPresets[170].Freq = Convert.ToDecimal(580.775f);
            arrPresets[171].Ch = "G9, C16";
            arrPresets[171].Freq = Convert.ToDecimal(583.4f);
            arrPresets[172].Ch = "G9, C17";
            arrPresets[172].Freq = Convert.ToDecimal(585.075f);
            arrPresets[173].Ch = "G9, C18";
            arrPresets[173].Freq = Convert.ToDecimal(585.5f);
            arrPresets[174].Ch = "G10, C1";
            arrPresets[174].Freq = Convert.ToDecimal(554.05f);
            arrPresets[175].Ch = "G10, C2";
            arrPresets[175].Freq = Convert.ToDecimal(554.45f);
            arrPresets[176].Ch = "G10, C3";
            arrPresets[176].Freq = Convert.ToDecimal(555.1f);
            arrPresets[177].Ch = "G10, C4";
            arrPresets[177].Freq = Convert.ToDecimal(557.725f);
            arrPresets[178].Ch = "G10, C5";
            arrPresets[178].Freq = Convert.ToDecimal(558.625f);
            arrPresets[179].Ch = "G10, C6";
            // 559.875 duplicates G2, C6 at index 27. Because each group's list strictly ascends,
            // no frequency repeats within one group; repeats occur only across groups.
            arrPresets[179].Freq = Convert.ToDecimal(559.875f);
            arrPresets[180].Ch = "G10, C7";
            arrPresets[180].Freq = Convert.ToDecimal(561.725f);
            arrPresets[181].Ch = "G10, C8";
            arrPresets[181].Freq = Convert.ToDecimal(564.4f);
            arrPresets[182].Ch = "G10, C9";
            arrPresets[182].Freq = Convert.ToDecimal(567.6f);
            arrPresets[183].Ch = "G10, C10";
            arrPresets[183].Freq = Convert.ToDecimal(568.075f);
            arrPresets[184].Ch = "G10, C11";
            arrPresets[184].Freq = Convert.ToDecimal(569.9f);
            arrPresets[185].Ch = "G10, C12";
            arrPresets[185].Freq = Convert.ToDecimal(570.55f);
            arrPresets[186].Ch = "G10, C13";
            // Thirteen of G10's eighteen channels sit at or below 572.775. The remaining five
            // start at 578.725, 5.95 higher.
            arrPresets[186].Freq = Convert.ToDecimal(572.775f);
            arrPresets[187].Ch = "G10, C14";
            arrPresets[187].Freq = Convert.ToDecimal(578.725f);
            arrPresets[188].Ch = "G10, C15";
            arrPresets[188].Freq = Convert.ToDecimal(580.45f);
            arrPresets[189].Ch = "G10, C16";
            arrPresets[189].Freq = Convert.ToDecimal(582.925f);
            arrPresets[190].Ch = "G10, C17";
            // 584.2 matches G5, C16 at index 97, so two labels share this frequency. The final two
            // G10 channels, C17 and C18, sit 0.85 apart.
            arrPresets[190].Freq = Convert.ToDecimal(584.2f);
            arrPresets[191].Ch = "G10, C18";
            // Index 191 is the last slot of the 192-element array. Assigning one more preset would
            // throw IndexOutOfRangeException unless the size above is raised.
            arrPresets[191].Freq = Convert.ToDecimal(585.05f);
            // Presets are loaded before registration, so the model is added to
            // Program.PresetModels with its full channel table already in place.
            obj.LoadPresets(arrPresets);
            // add takes the object by ref, so the call can change which object this local variable
            // refers to.
            Program.PresetModels.add(ref obj);
            // This clears only the local reference. Anything stored by the add call keeps its own
            // reference.
            obj = null;
        }


    }// END Class


}// END Namespace...
