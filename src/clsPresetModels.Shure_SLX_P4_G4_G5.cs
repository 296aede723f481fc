/*
 * Registers three prebuilt SLX preset models, named P4, G4 and G5 Groups, each built by one
 * private static method of this partial class. Each method follows the same sequence: create a
 * clsSystem, set its range limits, Make, Model, Range, a fixed ModelID and two flags, fill a
 * udtPresets array whose entries pair a Ch label of "group/channel" pairs with a decimal Freq,
 * hand the array to LoadPresets, and then pass the model by ref to Program.PresetModels.add. The
 * only shared state the methods touch is Program.PresetModels. Each one builds its own local model
 * and table, so none of them reads data left behind by another.
 */
using System;
using DevExpress.XtraEditors;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        /// Builds the P4 group preset model and adds it to Program.PresetModels. The other two
        /// methods follow the same steps for G4 and G5, each with its own range, ModelID and preset
        /// table.
        /// </summary>
        private static void Shure_SLX_P4_Groups()
        {
            {
                // A new clsSystem is created on every call, so running this method a second time
                // would give add another object with the same ModelID; how such a repeat is
                // handled is up to add. The extra pair of braces keeps withBlock scoped to this
                // block.
                var withBlock = new clsSystem();
                // The lower limit equals the lowest preset frequency in the table, 702.1 (entry
                // 49). If a lower preset is added, this limit has to move with it.
                withBlock.LowerRangeLimit = (decimal)702.1d;
                // Both the limit and entry 73 use the same expression, (decimal)725.9d, so they
                // produce the same decimal value and an exact comparison between them holds. Entry
                // 22 at 725.8 sits just 0.1 below it.
                withBlock.UpperRangeLimit = (decimal)725.9d;
                // Make and Model are the same strings in all three methods. Range, ModelID, the
                // two limits and the preset table are what tell the three models apart.
                withBlock.Make = "Shure";
                withBlock.Model = "SLX";
                withBlock.Range = "P4 Groups";
                // The fixed GUID is this model's identity; each preset method uses a different
                // literal. A new GUID here would make this a different ModelID from the one used
                // so far.
                withBlock.ModelID = new System.Guid("81219FBC-2190-4599-857C-6235A733BB8D");
                // Both flags are set to true in all three methods, so they do not distinguish one
                // of these models from another.
                withBlock.IsPrebuilt = true;
                withBlock.IsBasicEdition = true;
                // The array length is the highest index used plus one, here 123 + 1 = 124. Entries
                // are filled from index 1, so index 0 keeps its default values and goes to
                // LoadPresets as it is. A new preset needs both this size and the next index
                // raised.
                var arrPresets = new udtPresets[123 + 1];
                // Ch lists every "group/channel" pair that shares this frequency, separated by
                // commas. So one entry stands for channel 1 of group 1 and channel 1 of group 10.
                // Each Freq is therefore stored once, even when several groups use it.
                arrPresets[1].Ch = "1/1, 10/1";
                // Each Freq is written as a double literal and then cast explicitly to decimal, so
                // 702.2d is stored as the decimal 702.2. Every Freq in the three tables is a whole
                // multiple of 0.025; for example, 709.425 = 28377 × 0.025. New entries written
                // with at most three decimals in that step pattern would match the existing data.
                arrPresets[1].Freq = (decimal)702.2d;
                // An entry that belongs to a single pair holds just that "group/channel" text,
                // with no trailing comma or separator.
                arrPresets[2].Ch = "1/2";
                arrPresets[2].Freq = (decimal)704.2d;
                arrPresets[3].Ch = "1/3, 2/3";
                arrPresets[3].Freq = (decimal)707.2d;
                arrPresets[4].Ch = "1/4";
                // The three decimal places of 709.425 are kept through the cast, so a value such
                // as this one is not rounded to two places.
                arrPresets[4].Freq = (decimal)709.425d;
                arrPresets[5].Ch = "1/5";
                arrPresets[5].Freq = (decimal)711d;
                arrPresets[6].Ch = "1/6";
                arrPresets[6].Freq = (decimal)713.675d;
                arrPresets[7].Ch = "1/7";
                arrPresets[7].Freq = (decimal)715.575d;
                arrPresets[8].Ch = "1/8";
                arrPresets[8].Freq = (decimal)717.05d;
                arrPresets[9].Ch = "1/9";
                arrPresets[9].Freq = (decimal)719.15d;
                arrPresets[10].Ch = "1/10, 2/10";
                arrPresets[10].Freq = (decimal)720.8d;
                arrPresets[11].Ch = "1/11";
                arrPresets[11].Freq = (decimal)722.025d;
                arrPresets[12].Ch = "1/12, 5/10";
                // Entries 1 to 12 cover group 1 in full. Its channels 1 to 12 rise steadily from
                // 702.2 to 724.25, unlike several later groups whose entries are split across the
                // table.
                arrPresets[12].Freq = (decimal)724.25d;
                // From here the table goes by first group listed. Pairs already listed with an
                // earlier group (such as 2/3 and 2/10) are not repeated, which is why group
                // numbers skip.
                arrPresets[13].Ch = "2/1, 5/1";
                // 5/1 is stored here because group 2 comes first in this entry. Group 5's own
                // block (entries 45 to 48) therefore starts at 5/4, since 5/1, 5/2 and 5/3 are
                // found in entries 13, 37 and 38.
                arrPresets[13].Freq = (decimal)703.75d;
                arrPresets[14].Ch = "2/2";
                arrPresets[14].Freq = (decimal)705.975d;
                arrPresets[15].Ch = "2/4";
                arrPresets[15].Freq = (decimal)708.85d;
                arrPresets[16].Ch = "2/5";
                arrPresets[16].Freq = (decimal)710.95d;
                arrPresets[17].Ch = "2/6";
                arrPresets[17].Freq = (decimal)712.425d;
                arrPresets[18].Ch = "2/7";
                arrPresets[18].Freq = (decimal)714.325d;
                arrPresets[19].Ch = "2/8, 13/7";
                // Whole-number frequencies such as 717d are cast the same way and become the
                // decimal 717. Entry 29 (3/7, 717.025) and entry 3/8's neighbours show how close
                // separate presets can lie, here 0.025 apart.
                arrPresets[19].Freq = (decimal)717d;
                arrPresets[20].Ch = "2/9";
                arrPresets[20].Freq = (decimal)718.575d;
                arrPresets[21].Ch = "2/11";
                arrPresets[21].Freq = (decimal)723.8d;
                arrPresets[22].Ch = "2/12";
                // UpperRangeLimit comes from the 725.9 entry further down (entry 73).
                arrPresets[22].Freq = (decimal)725.8d;
                arrPresets[23].Ch = "3/1";
                arrPresets[23].Freq = (decimal)703.65d;
                arrPresets[24].Ch = "3/2";
                arrPresets[24].Freq = (decimal)705.65d;
                arrPresets[25].Ch = "3/3";
                arrPresets[25].Freq = (decimal)708.65d;
                arrPresets[26].Ch = "3/4";
                arrPresets[26].Freq = (decimal)710.875d;
                arrPresets[27].Ch = "3/5";
                arrPresets[27].Freq = (decimal)712.45d;
                arrPresets[28].Ch = "3/6";
                arrPresets[28].Freq = (decimal)715.125d;
                arrPresets[29].Ch = "3/7";
                arrPresets[29].Freq = (decimal)717.025d;
                // 7/7 is stored with 3/8. Group 7's block (entries 58 to 63) therefore holds only
                // 7/1, 7/2, 7/3, 7/5, 7/6 and 7/8, because 7/4, 7/7 and 7/9 sit in entries 54, 30
                // and 57.
                arrPresets[30].Ch = "3/8, 7/7";
                arrPresets[30].Freq = (decimal)718.5d;
                arrPresets[31].Ch = "3/9";
                arrPresets[31].Freq = (decimal)720.6d;
                arrPresets[32].Ch = "3/10";
                arrPresets[32].Freq = (decimal)722.25d;
                arrPresets[33].Ch = "3/11";
                arrPresets[33].Freq = (decimal)723.475d;
                arrPresets[34].Ch = "3/12";
                arrPresets[34].Freq = (decimal)725.7d;
                arrPresets[35].Ch = "4/1";
                // Group 4 begins at 702.75, just above the lower limit of 702.1. Several groups
                // start close to that limit, so the lowest values are spread across group blocks
                // rather than grouped together.
                arrPresets[35].Freq = (decimal)702.75d;
                arrPresets[36].Ch = "4/2";
                arrPresets[36].Freq = (decimal)704.5d;
                arrPresets[37].Ch = "4/3, 5/2";
                arrPresets[37].Freq = (decimal)705.75d;
                arrPresets[38].Ch = "4/4, 5/3";
                arrPresets[38].Freq = (decimal)708.25d;
                arrPresets[39].Ch = "4/5";
                arrPresets[39].Freq = (decimal)711.25d;
                arrPresets[40].Ch = "4/6";
                arrPresets[40].Freq = (decimal)712.5d;
                arrPresets[41].Ch = "4/7";
                arrPresets[41].Freq = (decimal)715.25d;
                arrPresets[42].Ch = "4/8, 5/7";
                arrPresets[42].Freq = (decimal)718.75d;
                arrPresets[43].Ch = "4/9, 5/8";
                arrPresets[43].Freq = (decimal)721.25d;
                arrPresets[44].Ch = "4/10";
                arrPresets[44].Freq = (decimal)723.25d;
                // Only four of group 5's channels get entries of their own here: 5/4, 5/5, 5/6 and
                // 5/9. The others, 5/1, 5/2, 5/3, 5/7, 5/8 and 5/10, are held by entries 13, 37,
                // 38, 42, 43 and 12, where an earlier group is listed first.
                arrPresets[45].Ch = "5/4";
                arrPresets[45].Freq = (decimal)711.75d;
                arrPresets[46].Ch = "5/5, 15/5";
                arrPresets[46].Freq = (decimal)714.5d;
                arrPresets[47].Ch = "5/6";
                arrPresets[47].Freq = (decimal)715.75d;
                arrPresets[48].Ch = "5/9";
                arrPresets[48].Freq = (decimal)722.5d;
                // This entry sets LowerRangeLimit, 702.1. The entries are in group order, not
                // frequency order.
                arrPresets[49].Ch = "6/1, 14/1";
                arrPresets[49].Freq = (decimal)702.1d;
                arrPresets[50].Ch = "6/2";
                arrPresets[50].Freq = (decimal)704.025d;
                arrPresets[51].Ch = "6/3, 16/2";
                arrPresets[51].Freq = (decimal)705.5d;
                arrPresets[52].Ch = "6/4";
                arrPresets[52].Freq = (decimal)708.5d;
                arrPresets[53].Ch = "6/5";
                arrPresets[53].Freq = (decimal)710.1d;
                arrPresets[54].Ch = "6/6, 7/4";
                arrPresets[54].Freq = (decimal)712.025d;
                arrPresets[55].Ch = "6/7";
                arrPresets[55].Freq = (decimal)713.5d;
                arrPresets[56].Ch = "6/8";
                arrPresets[56].Freq = (decimal)717.3d;
                arrPresets[57].Ch = "6/9, 7/9";
                arrPresets[57].Freq = (decimal)725.3d;
                // Group 7's own block starts here. It runs 704.775 to 720.775, while its shared
                // channel 7/9 sits higher at 725.3 in entry 57.
                arrPresets[58].Ch = "7/1";
                arrPresets[58].Freq = (decimal)704.775d;
                arrPresets[59].Ch = "7/2";
                arrPresets[59].Freq = (decimal)706.225d;
                arrPresets[60].Ch = "7/3";
                arrPresets[60].Freq = (decimal)710.5d;
                arrPresets[61].Ch = "7/5";
                arrPresets[61].Freq = (decimal)714.225d;
                arrPresets[62].Ch = "7/6";
                arrPresets[62].Freq = (decimal)716.9d;
                arrPresets[63].Ch = "7/8";
                arrPresets[63].Freq = (decimal)720.775d;
                arrPresets[64].Ch = "8/1";
                arrPresets[64].Freq = (decimal)702.3d;
                arrPresets[65].Ch = "8/2";
                arrPresets[65].Freq = (decimal)704.975d;
                arrPresets[66].Ch = "8/3";
                arrPresets[66].Freq = (decimal)706.775d;
                arrPresets[67].Ch = "8/4";
                arrPresets[67].Freq = (decimal)709.1d;
                // Three pairs share 710.3 in this one entry. That is why group 9's block goes from
                // 9/3 (entry 76) straight to 9/6 (entry 77): 9/4 is here and 9/5 is in entry 69.
                arrPresets[68].Ch = "8/5, 9/4, 14/3";
                arrPresets[68].Freq = (decimal)710.3d;
                arrPresets[69].Ch = "8/6, 9/5";
                arrPresets[69].Freq = (decimal)712.225d;
                arrPresets[70].Ch = "8/7";
                arrPresets[70].Freq = (decimal)714.775d;
                arrPresets[71].Ch = "8/8";
                arrPresets[71].Freq = (decimal)716.7d;
                arrPresets[72].Ch = "8/9";
                arrPresets[72].Freq = (decimal)724d;
                // This is the second entry with three pairs and also the top of the range. 13/10
                // and 15/10 appear nowhere else, so groups 13 and 15 reach the upper limit only
                // through this entry.
                arrPresets[73].Ch = "8/10, 13/10, 15/10";
                arrPresets[73].Freq = (decimal)725.9d;
                arrPresets[74].Ch = "9/1";
                arrPresets[74].Freq = (decimal)703d;
                arrPresets[75].Ch = "9/2";
                arrPresets[75].Freq = (decimal)706.025d;
                arrPresets[76].Ch = "9/3";
                arrPresets[76].Freq = (decimal)708d;
                arrPresets[77].Ch = "9/6";
                arrPresets[77].Freq = (decimal)716d;
                arrPresets[78].Ch = "9/7";
                arrPresets[78].Freq = (decimal)717.1d;
                arrPresets[79].Ch = "9/8";
                arrPresets[79].Freq = (decimal)719d;
                arrPresets[80].Ch = "9/9";
                arrPresets[80].Freq = (decimal)720.225d;
                arrPresets[81].Ch = "9/10";
                arrPresets[81].Freq = (decimal)722.775d;
                arrPresets[82].Ch = "9/11, 15/9";
                arrPresets[82].Freq = (decimal)724.7d;
                // Groups 10, 11 and 12 share one channel pattern, moved up by 8 each time. For
                // example, 10/2 at 703.3 + 8 gives 11/2 at 711.3, and + 8 again gives 12/2 at
                // 719.3. 10/1 (702.2, entry 1) + 8 gives 11/1 at 710.2 in the same way.
                arrPresets[83].Ch = "10/2";
                arrPresets[83].Freq = (decimal)703.3d;
                arrPresets[84].Ch = "10/3, 14/2, 15/2";
                arrPresets[84].Freq = (decimal)704.7d;
                arrPresets[85].Ch = "10/4";
                arrPresets[85].Freq = (decimal)705.8d;
                arrPresets[86].Ch = "10/5";
                arrPresets[86].Freq = (decimal)707.675d;
                arrPresets[87].Ch = "10/6";
                arrPresets[87].Freq = (decimal)708.775d;
                // Group 11 has six entries, 11/1 to 11/6. Each is the matching group 10 value plus
                // 8; for example, 10/6 at 708.775 + 8 gives 11/6 at 716.775.
                arrPresets[88].Ch = "11/1";
                arrPresets[88].Freq = (decimal)710.2d;
                arrPresets[89].Ch = "11/2";
                arrPresets[89].Freq = (decimal)711.3d;
                arrPresets[90].Ch = "11/3";
                arrPresets[90].Freq = (decimal)712.7d;
                arrPresets[91].Ch = "11/4";
                arrPresets[91].Freq = (decimal)713.8d;
                arrPresets[92].Ch = "11/5";
                arrPresets[92].Freq = (decimal)715.675d;
                arrPresets[93].Ch = "11/6";
                arrPresets[93].Freq = (decimal)716.775d;
                // Group 12 repeats group 11 plus 8 for channels 1 to 5; for example, 715.675 + 8
                // gives 12/5 at 723.675. It stops at 12/5, so group 12 has five channels here
                // against six in group 11.
                arrPresets[94].Ch = "12/1";
                arrPresets[94].Freq = (decimal)718.2d;
                arrPresets[95].Ch = "12/2";
                arrPresets[95].Freq = (decimal)719.3d;
                arrPresets[96].Ch = "12/3";
                arrPresets[96].Freq = (decimal)720.7d;
                arrPresets[97].Ch = "12/4";
                arrPresets[97].Freq = (decimal)721.8d;
                arrPresets[98].Ch = "12/5";
                arrPresets[98].Freq = (decimal)723.675d;
                // Group 13's own entries skip 13/7 and 13/10, which are stored in entries 19 and
                // 73.
                arrPresets[99].Ch = "13/1";
                arrPresets[99].Freq = (decimal)702.55d;
                arrPresets[100].Ch = "13/2";
                arrPresets[100].Freq = (decimal)705.6d;
                arrPresets[101].Ch = "13/3";
                arrPresets[101].Freq = (decimal)707.5d;
                arrPresets[102].Ch = "13/4";
                arrPresets[102].Freq = (decimal)709d;
                arrPresets[103].Ch = "13/5, 15/4";
                arrPresets[103].Freq = (decimal)711.5d;
                arrPresets[104].Ch = "13/6";
                arrPresets[104].Freq = (decimal)715.1d;
                arrPresets[105].Ch = "13/8";
                arrPresets[105].Freq = (decimal)720d;
                arrPresets[106].Ch = "13/9";
                arrPresets[106].Freq = (decimal)723.5d;
                // Group 14 starts at 14/4 because 14/1, 14/2 and 14/3 are held by entries 49, 84
                // and 68. The group ends at 14/8, so it covers eight channels in all.
                arrPresets[107].Ch = "14/4";
                arrPresets[107].Freq = (decimal)712.4d;
                arrPresets[108].Ch = "14/5";
                arrPresets[108].Freq = (decimal)714d;
                arrPresets[109].Ch = "14/6";
                arrPresets[109].Freq = (decimal)716.5d;
                arrPresets[110].Ch = "14/7";
                arrPresets[110].Freq = (decimal)719.4d;
                arrPresets[111].Ch = "14/8";
                arrPresets[111].Freq = (decimal)721.3d;
                // Group 15 has only five entries of its own: 15/1, 15/3, 15/6, 15/7 and 15/8. Its
                // other channels, 15/2, 15/4, 15/5, 15/9 and 15/10, are found in entries 84, 103,
                // 46, 82 and 73.
                arrPresets[112].Ch = "15/1";
                arrPresets[112].Freq = (decimal)702.7d;
                arrPresets[113].Ch = "15/3";
                arrPresets[113].Freq = (decimal)709.45d;
                arrPresets[114].Ch = "15/6";
                arrPresets[114].Freq = (decimal)716.55d;
                arrPresets[115].Ch = "15/7";
                arrPresets[115].Freq = (decimal)719.9d;
                arrPresets[116].Ch = "15/8";
                arrPresets[116].Freq = (decimal)722d;
                // Group 16 runs 16/1 to 16/8 and has no entry at 16/2 because that pair is in
                // entry 51. Channel counts per group vary in this table, for example 12 in group 1
                // and 8 in group 16.
                arrPresets[117].Ch = "16/1";
                arrPresets[117].Freq = (decimal)702.5d;
                arrPresets[118].Ch = "16/3";
                arrPresets[118].Freq = (decimal)707d;
                arrPresets[119].Ch = "16/4";
                arrPresets[119].Freq = (decimal)712.2d;
                arrPresets[120].Ch = "16/5";
                arrPresets[120].Freq = (decimal)714.1d;
                arrPresets[121].Ch = "16/6";
                arrPresets[121].Freq = (decimal)716.4d;
                arrPresets[122].Ch = "16/7";
                arrPresets[122].Freq = (decimal)719.5d;
                arrPresets[123].Ch = "16/8";
                // This is the last index, and it has to match the 123 in the array size. Counting
                // the extra pairs in the shared entries (25 of them), the 123 entries cover 148
                // group/channel pairs.
                arrPresets[123].Freq = (decimal)722.2d;
                // All Ch and Freq values must be set before this call, because the array is handed
                // over in one piece.
                withBlock.LoadPresets(arrPresets);
                // withBlock is passed by ref, so add receives the variable itself, not a copy of
                // the reference. It must already be fully set up by this point.
                Program.PresetModels.add(ref withBlock);
                // The local reference is cleared after the model has been added. Nothing later in
                // this method uses it.
                withBlock = null;
            }
        }

        /// <summary>
        /// G4 preset model. It uses the same sequence as the P4 method, with its own limits,
        /// ModelID and a 69-entry table in which every one of the six groups has 12 channels.
        /// </summary>
        private static void Shure_SLX_G4_Groups()
        {
            {
                // Built fresh on each call, exactly as in the P4 method, and scoped by the inner
                // braces.
                var withBlock = new clsSystem();
                // The lower limit 470.125 equals preset 2/1 (entry 13), and the upper limit
                // 493.825 equals preset 1/12 (entry 12). Both are the extremes of this table.
                withBlock.LowerRangeLimit = (decimal)470.125d;
                // Since both limits repeat the exact literal of a table entry, changing either one
                // of those entries without also changing the matching limit would leave that limit
                // pointing at a frequency no preset uses.
                withBlock.UpperRangeLimit = (decimal)493.825d;
                withBlock.Make = "Shure";
                withBlock.Model = "SLX";
                withBlock.Range = "G4 Groups";
                // This GUID differs from the P4 and G5 literals, so the three models carry three
                // distinct ModelIDs.
                withBlock.ModelID = new System.Guid("50CB1758-737E-4C0F-B920-593D5FDCCF33");
                withBlock.IsPrebuilt = true;
                withBlock.IsBasicEdition = true;
                // 69 presets are stored at indices 1 to 69, so the array needs 69 + 1 slots.
                var arrPresets = new udtPresets[69 + 1];
                // Groups 1 to 3 give channels 1 to 12 rising in frequency. In groups 4 to 6, the
                // channels after the first block go back to lower frequencies. For example, 4/6 is
                // 471.725, below 4/5.
                arrPresets[1].Ch = "1/1";
                // Entries 1 to 12 are group 1 in full, rising from 471.15 to the upper limit
                // 493.825 at 1/12.
                arrPresets[1].Freq = (decimal)471.15d;
                arrPresets[2].Ch = "1/2";
                arrPresets[2].Freq = (decimal)473.275d;
                arrPresets[3].Ch = "1/3";
                arrPresets[3].Freq = (decimal)474.825d;
                arrPresets[4].Ch = "1/4";
                arrPresets[4].Freq = (decimal)477.1d;
                arrPresets[5].Ch = "1/5";
                arrPresets[5].Freq = (decimal)479.8d;
                arrPresets[6].Ch = "1/6";
                arrPresets[6].Freq = (decimal)482.775d;
                arrPresets[7].Ch = "1/7";
                arrPresets[7].Freq = (decimal)483.875d;
                arrPresets[8].Ch = "1/8";
                arrPresets[8].Freq = (decimal)487.075d;
                arrPresets[9].Ch = "1/9";
                arrPresets[9].Freq = (decimal)489.625d;
                arrPresets[10].Ch = "1/10";
                arrPresets[10].Freq = (decimal)491d;
                arrPresets[11].Ch = "1/11";
                arrPresets[11].Freq = (decimal)492.625d;
                arrPresets[12].Ch = "1/12";
                arrPresets[12].Freq = (decimal)493.825d;
                // Group 2 opens with the lowest value in the table, 470.125, and then rises
                // through all 12 channels to 492.8.
                arrPresets[13].Ch = "2/1";
                arrPresets[13].Freq = (decimal)470.125d;
                arrPresets[14].Ch = "2/2";
                arrPresets[14].Freq = (decimal)472.25d;
                arrPresets[15].Ch = "2/3";
                arrPresets[15].Freq = (decimal)473.8d;
                arrPresets[16].Ch = "2/4";
                arrPresets[16].Freq = (decimal)476.075d;
                // Shared frequencies are stored once under the first group that uses them. 4/3 and
                // 4/5 therefore do not get entries of their own further down.
                arrPresets[17].Ch = "2/5, 4/3";
                arrPresets[17].Freq = (decimal)478.775d;
                arrPresets[18].Ch = "2/6, 4/5";
                arrPresets[18].Freq = (decimal)481.75d;
                arrPresets[19].Ch = "2/7";
                arrPresets[19].Freq = (decimal)482.85d;
                arrPresets[20].Ch = "2/8";
                arrPresets[20].Freq = (decimal)486.05d;
                arrPresets[21].Ch = "2/9";
                arrPresets[21].Freq = (decimal)488.6d;
                arrPresets[22].Ch = "2/10";
                arrPresets[22].Freq = (decimal)489.975d;
                arrPresets[23].Ch = "2/11";
                arrPresets[23].Freq = (decimal)491.6d;
                arrPresets[24].Ch = "2/12";
                arrPresets[24].Freq = (decimal)492.8d;
                // Channels 1 to 5 of group 3 are 470 plus the offsets 0.275, 1.375, 2.775, 4.575
                // and 5.75. Groups 4, 5 and 6 reuse these same five offsets on bases 476, 482 and
                // 488.
                arrPresets[25].Ch = "3/1";
                arrPresets[25].Freq = (decimal)470.275d;
                arrPresets[26].Ch = "3/2";
                arrPresets[26].Freq = (decimal)471.375d;
                arrPresets[27].Ch = "3/3";
                arrPresets[27].Freq = (decimal)472.775d;
                arrPresets[28].Ch = "3/4";
                arrPresets[28].Freq = (decimal)474.575d;
                arrPresets[29].Ch = "3/5";
                arrPresets[29].Freq = (decimal)475.75d;
                arrPresets[30].Ch = "3/6";
                arrPresets[30].Freq = (decimal)480.475d;
                arrPresets[31].Ch = "3/7";
                arrPresets[31].Freq = (decimal)484.55d;
                arrPresets[32].Ch = "3/8";
                arrPresets[32].Freq = (decimal)487.15d;
                arrPresets[33].Ch = "3/9";
                arrPresets[33].Freq = (decimal)489.1d;
                arrPresets[34].Ch = "3/10";
                arrPresets[34].Freq = (decimal)490.225d;
                // 5/11 shares this frequency, so group 5 has no separate 5/11 entry.
                arrPresets[35].Ch = "3/11, 5/11";
                arrPresets[35].Freq = (decimal)491.725d;
                arrPresets[36].Ch = "3/12";
                arrPresets[36].Freq = (decimal)492.95d;
                // Group 4 follows the group 3 offsets on base 476: 476.275, 477.375, 478.775 (4/3,
                // entry 17), 480.575 and 481.75 (4/5, entry 18).
                arrPresets[37].Ch = "4/1";
                arrPresets[37].Freq = (decimal)476.275d;
                arrPresets[38].Ch = "4/2";
                arrPresets[38].Freq = (decimal)477.375d;
                arrPresets[39].Ch = "4/4";
                arrPresets[39].Freq = (decimal)480.575d;
                // The change from 480.575 to 471.725 is deliberate; within a group, channel order
                // is not frequency order.
                arrPresets[40].Ch = "4/6";
                arrPresets[40].Freq = (decimal)471.725d;
                arrPresets[41].Ch = "4/7";
                arrPresets[41].Freq = (decimal)473.325d;
                arrPresets[42].Ch = "4/8";
                arrPresets[42].Freq = (decimal)483.275d;
                arrPresets[43].Ch = "4/9";
                arrPresets[43].Freq = (decimal)487.5d;
                arrPresets[44].Ch = "4/10";
                arrPresets[44].Freq = (decimal)489.725d;
                arrPresets[45].Ch = "4/11";
                arrPresets[45].Freq = (decimal)491.225d;
                arrPresets[46].Ch = "4/12";
                arrPresets[46].Freq = (decimal)492.35d;
                // Group 5 uses base 482: 482.275, 483.375, 484.775, 486.575 and 487.75 for
                // channels 1 to 5.
                arrPresets[47].Ch = "5/1";
                arrPresets[47].Freq = (decimal)482.275d;
                arrPresets[48].Ch = "5/2";
                arrPresets[48].Freq = (decimal)483.375d;
                arrPresets[49].Ch = "5/3";
                arrPresets[49].Freq = (decimal)484.775d;
                arrPresets[50].Ch = "5/4";
                arrPresets[50].Freq = (decimal)486.575d;
                arrPresets[51].Ch = "5/5";
                arrPresets[51].Freq = (decimal)487.75d;
                arrPresets[52].Ch = "5/6";
                // After 5/5 at 487.75 the group wraps down to 471.25. Channels 6 to 12 of group 5
                // fill lower and higher slots around the first block.
                arrPresets[52].Freq = (decimal)471.25d;
                arrPresets[53].Ch = "5/7";
                arrPresets[53].Freq = (decimal)474.1d;
                arrPresets[54].Ch = "5/8";
                arrPresets[54].Freq = (decimal)475.575d;
                arrPresets[55].Ch = "5/9";
                arrPresets[55].Freq = (decimal)480.675d;
                arrPresets[56].Ch = "5/10";
                arrPresets[56].Freq = (decimal)489.475d;
                arrPresets[57].Ch = "5/12";
                arrPresets[57].Freq = (decimal)493.55d;
                // Group 6 uses base 488, and channels 1 to 5 end at 493.75, just under the 493.825
                // upper limit.
                arrPresets[58].Ch = "6/1";
                arrPresets[58].Freq = (decimal)488.275d;
                arrPresets[59].Ch = "6/2";
                arrPresets[59].Freq = (decimal)489.375d;
                arrPresets[60].Ch = "6/3";
                arrPresets[60].Freq = (decimal)490.775d;
                arrPresets[61].Ch = "6/4";
                arrPresets[61].Freq = (decimal)492.575d;
                arrPresets[62].Ch = "6/5";
                arrPresets[62].Freq = (decimal)493.75d;
                arrPresets[63].Ch = "6/6";
                // As in groups 4 and 5, channel 6 wraps down, here from 493.75 to 471.175, and
                // channels 7 to 12 then rise to 486.7.
                arrPresets[63].Freq = (decimal)471.175d;
                arrPresets[64].Ch = "6/7";
                arrPresets[64].Freq = (decimal)473.95d;
                arrPresets[65].Ch = "6/8";
                arrPresets[65].Freq = (decimal)475.15d;
                arrPresets[66].Ch = "6/9";
                arrPresets[66].Freq = (decimal)481.475d;
                arrPresets[67].Ch = "6/10";
                arrPresets[67].Freq = (decimal)483.475d;
                arrPresets[68].Ch = "6/11";
                arrPresets[68].Freq = (decimal)484.725d;
                arrPresets[69].Ch = "6/12";
                arrPresets[69].Freq = (decimal)486.7d;
                // Six groups of 12 make 72 pairs. 4/3, 4/5 and 5/11 share entries with earlier
                // groups, so 72 − 3 = 69 entries, which is the filled size of the array.
                withBlock.LoadPresets(arrPresets);
                // As in the P4 method, the model is passed by ref and must be complete before this
                // call.
                Program.PresetModels.add(ref withBlock);
                // Clears the local reference after add, as the P4 method does.
                withBlock = null;
            }
        }

        /// <summary>
        /// G5 preset model, built with the same steps as G4. The layout is the same: six groups of
        /// 12 channels in 69 entries, and groups 3 to 6 reuse the same channel 1 to 5 offsets on
        /// bases 494, 500, 506 and 512, which is 24 above G4's bases.
        /// </summary>
        private static void Shure_SLX_G5_Groups()
        {
            {
                // A new instance is made per call and scoped by the inner braces, as in the other
                // two methods.
                var withBlock = new clsSystem();
                // The lower limit 494.125 equals preset 2/1 (entry 13), and the upper limit 517.75
                // equals preset 6/5 (entry 62).
                withBlock.LowerRangeLimit = (decimal)494.125d;
                // 517.75 is 6/5, the fifth offset (5.75) on group 6's base of 512.
                withBlock.UpperRangeLimit = (decimal)517.75d;
                withBlock.Make = "Shure";
                withBlock.Model = "SLX";
                withBlock.Range = "G5 Groups";
                // A third distinct GUID literal, separate from the P4 and G4 ModelIDs.
                withBlock.ModelID = new System.Guid("CE96D189-99F4-4804-8876-375A350759D8");
                withBlock.IsPrebuilt = true;
                withBlock.IsBasicEdition = true;
                // Same layout as G4: 69 presets at indices 1 to 69, and index 0 is left unused.
                var arrPresets = new udtPresets[69 + 1];
                // Group 1 rises from 495.15 to 517.15 across channels 1 to 12, and none of its
                // channels is shared with another group.
                arrPresets[1].Ch = "1/1";
                arrPresets[1].Freq = (decimal)495.15d;
                arrPresets[2].Ch = "1/2";
                arrPresets[2].Freq = (decimal)496.975d;
                arrPresets[3].Ch = "1/3";
                arrPresets[3].Freq = (decimal)499.275d;
                arrPresets[4].Ch = "1/4";
                arrPresets[4].Freq = (decimal)501.875d;
                arrPresets[5].Ch = "1/5";
                arrPresets[5].Freq = (decimal)503.8d;
                arrPresets[6].Ch = "1/6";
                arrPresets[6].Freq = (decimal)505.175d;
                arrPresets[7].Ch = "1/7";
                arrPresets[7].Freq = (decimal)507.45d;
                arrPresets[8].Ch = "1/8";
                arrPresets[8].Freq = (decimal)509.15d;
                arrPresets[9].Ch = "1/9";
                arrPresets[9].Freq = (decimal)510.3d;
                arrPresets[10].Ch = "1/10";
                arrPresets[10].Freq = (decimal)511.875d;
                arrPresets[11].Ch = "1/11";
                arrPresets[11].Freq = (decimal)514d;
                arrPresets[12].Ch = "1/12";
                arrPresets[12].Freq = (decimal)517.15d;
                // 5/6 shares 494.125 with 2/1 and is stored only here, so group 5 goes from 5/5
                // straight to 5/7 below.
                arrPresets[13].Ch = "2/1, 5/6";
                arrPresets[13].Freq = (decimal)494.125d;
                arrPresets[14].Ch = "2/2";
                arrPresets[14].Freq = (decimal)495.95d;
                arrPresets[15].Ch = "2/3";
                arrPresets[15].Freq = (decimal)498.25d;
                arrPresets[16].Ch = "2/4";
                arrPresets[16].Freq = (decimal)500.85d;
                arrPresets[17].Ch = "2/5, 4/3";
                arrPresets[17].Freq = (decimal)502.775d;
                arrPresets[18].Ch = "2/6";
                arrPresets[18].Freq = (decimal)504.15d;
                arrPresets[19].Ch = "2/7";
                arrPresets[19].Freq = (decimal)506.425d;
                arrPresets[20].Ch = "2/8";
                arrPresets[20].Freq = (decimal)508.125d;
                arrPresets[21].Ch = "2/9";
                arrPresets[21].Freq = (decimal)509.275d;
                arrPresets[22].Ch = "2/10";
                arrPresets[22].Freq = (decimal)510.85d;
                arrPresets[23].Ch = "2/11";
                arrPresets[23].Freq = (decimal)512.975d;
                arrPresets[24].Ch = "2/12";
                arrPresets[24].Freq = (decimal)516.125d;
                // Group 3 applies the offsets 0.275, 1.375, 2.775, 4.575 and 5.75 to base 494,
                // giving 494.275 to 499.75 for channels 1 to 5.
                arrPresets[25].Ch = "3/1";
                arrPresets[25].Freq = (decimal)494.275d;
                arrPresets[26].Ch = "3/2";
                arrPresets[26].Freq = (decimal)495.375d;
                arrPresets[27].Ch = "3/3";
                arrPresets[27].Freq = (decimal)496.775d;
                arrPresets[28].Ch = "3/4";
                arrPresets[28].Freq = (decimal)498.575d;
                arrPresets[29].Ch = "3/5";
                arrPresets[29].Freq = (decimal)499.75d;
                arrPresets[30].Ch = "3/6";
                arrPresets[30].Freq = (decimal)502.325d;
                arrPresets[31].Ch = "3/7";
                arrPresets[31].Freq = (decimal)504.475d;
                // 4/5 is covered by this entry, so group 4 skips from 4/4 to 4/6.
                arrPresets[32].Ch = "3/8, 4/5";
                arrPresets[32].Freq = (decimal)505.75d;
                arrPresets[33].Ch = "3/9";
                arrPresets[33].Freq = (decimal)508.55d;
                arrPresets[34].Ch = "3/10";
                arrPresets[34].Freq = (decimal)510.8d;
                arrPresets[35].Ch = "3/11";
                arrPresets[35].Freq = (decimal)515.2d;
                arrPresets[36].Ch = "3/12";
                arrPresets[36].Freq = (decimal)516.5d;
                // Group 4 uses base 500. Channels 3 and 5 land on 502.775 and 505.75, which are
                // stored in entries 17 and 32, so only 4/1, 4/2 and 4/4 of the first five appear
                // in this block.
                arrPresets[37].Ch = "4/1";
                arrPresets[37].Freq = (decimal)500.275d;
                arrPresets[38].Ch = "4/2";
                arrPresets[38].Freq = (decimal)501.375d;
                arrPresets[39].Ch = "4/4";
                arrPresets[39].Freq = (decimal)504.575d;
                // Group 4 drops back to 496.4 after 504.575. The same pattern shows up in groups 5
                // and 6 of this range.
                arrPresets[40].Ch = "4/6";
                arrPresets[40].Freq = (decimal)496.4d;
                arrPresets[41].Ch = "4/7";
                arrPresets[41].Freq = (decimal)498.7d;
                arrPresets[42].Ch = "4/8";
                arrPresets[42].Freq = (decimal)507.475d;
                arrPresets[43].Ch = "4/9";
                arrPresets[43].Freq = (decimal)509.75d;
                arrPresets[44].Ch = "4/10";
                arrPresets[44].Freq = (decimal)511.65d;
                arrPresets[45].Ch = "4/11";
                arrPresets[45].Freq = (decimal)513.1d;
                arrPresets[46].Ch = "4/12";
                arrPresets[46].Freq = (decimal)517.075d;
                // Group 5 uses base 506 for channels 1 to 5, from 506.275 to 511.75.
                arrPresets[47].Ch = "5/1";
                arrPresets[47].Freq = (decimal)506.275d;
                arrPresets[48].Ch = "5/2";
                arrPresets[48].Freq = (decimal)507.375d;
                arrPresets[49].Ch = "5/3";
                arrPresets[49].Freq = (decimal)508.775d;
                arrPresets[50].Ch = "5/4";
                arrPresets[50].Freq = (decimal)510.575d;
                arrPresets[51].Ch = "5/5";
                arrPresets[51].Freq = (decimal)511.75d;
                // From 5/7 the group wraps down to 495.25. 5/6 comes before it at 494.125, stored
                // with 2/1 in entry 13.
                arrPresets[52].Ch = "5/7";
                arrPresets[52].Freq = (decimal)495.25d;
                arrPresets[53].Ch = "5/8";
                arrPresets[53].Freq = (decimal)497.3d;
                arrPresets[54].Ch = "5/9";
                arrPresets[54].Freq = (decimal)501.15d;
                arrPresets[55].Ch = "5/10";
                arrPresets[55].Freq = (decimal)502.575d;
                arrPresets[56].Ch = "5/11";
                arrPresets[56].Freq = (decimal)515.65d;
                arrPresets[57].Ch = "5/12";
                arrPresets[57].Freq = (decimal)516.9d;
                // Group 6 uses base 512, so its channel 5 at 517.75 (entry 62) is the value that
                // sets UpperRangeLimit.
                arrPresets[58].Ch = "6/1";
                arrPresets[58].Freq = (decimal)512.275d;
                arrPresets[59].Ch = "6/2";
                arrPresets[59].Freq = (decimal)513.375d;
                arrPresets[60].Ch = "6/3";
                arrPresets[60].Freq = (decimal)514.775d;
                arrPresets[61].Ch = "6/4";
                arrPresets[61].Freq = (decimal)516.575d;
                arrPresets[62].Ch = "6/5";
                arrPresets[62].Freq = (decimal)517.75d;
                arrPresets[63].Ch = "6/6";
                // Channel 6 wraps down from 517.75 to 495.175, and channels 7 to 12 then rise to
                // 510.625.
                arrPresets[63].Freq = (decimal)495.175d;
                arrPresets[64].Ch = "6/7";
                arrPresets[64].Freq = (decimal)497.075d;
                arrPresets[65].Ch = "6/8";
                arrPresets[65].Freq = (decimal)499.7d;
                arrPresets[66].Ch = "6/9";
                arrPresets[66].Freq = (decimal)501.675d;
                arrPresets[67].Ch = "6/10";
                arrPresets[67].Freq = (decimal)503.05d;
                arrPresets[68].Ch = "6/11";
                arrPresets[68].Freq = (decimal)505.525d;
                arrPresets[69].Ch = "6/12";
                arrPresets[69].Freq = (decimal)510.625d;
                // The array is complete once index 69 is set. Any preset added later has to stay
                // within the 69 + 1 size above, or the size must be raised.
                withBlock.LoadPresets(arrPresets);
                // The three shared pairs here are 5/6, 4/3 and 4/5, so 72 − 3 = 69 entries again.
                // The model is fully set up at this point, as add requires.
                Program.PresetModels.add(ref withBlock);
                // Clears the local reference after the model has been registered, the same final
                // step as in the G4 and P4 methods.
                withBlock = null;
            }
        }
    }
}
