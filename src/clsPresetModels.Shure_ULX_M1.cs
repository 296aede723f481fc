/*
 * Registers one wireless model and its fixed frequency preset table with the application's shared
 * model list. A single static method fills a clsSystem with identity labels and band limits, then
 * writes ten groups of labelled channels into a udtPresets array. It hands that array to
 * LoadPresets and only then passes the finished object to Program.PresetModels.add.
 * Program.PresetModels is the only state touched outside the method. Because the data is a literal
 * table, changing a channel means editing its Ch and Freq pair and keeping the array size and the
 * later indexes consistent.
 */
#region Using Directives
using System;
using System.Runtime.InteropServices;
#endregion

namespace DRALAVIA
{
    public partial class clsPresetModels
    {


        #region Shure Presets

        /// <summary>
        /// Takes no input and returns nothing: it builds the model and registers it in one pass.
        /// Each call constructs a new clsSystem and passes it to add, so repeated calls hand over
        /// separate objects that share the same ModelID.
        /// </summary>
        private static void Shure_ULX_M1_Groups()
        {
            // This is a new instance on every call, and every setting below is written to it
            // before it is shared with the list.
            clsSystem objSystem = new clsSystem();
            // The array is sized 197 so that indexes 1 to 196 serve as one-based positions; index
            // 0 is never written and still holds its default value when the array reaches
            // LoadPresets. Groups G1 to G6 take 20 slots each (indexes 1 to 120), and G7 to G10
            // take 19 each (121 to 196). That gives 6 x 20 + 4 x 19 = 196 entries, which fill the
            // top index exactly, so adding a channel means enlarging the array and shifting every
            // later index.
            udtPresets[] mypreset = new udtPresets[197];
            // The band limits use decimal literals, so a value such as 662.025 stays exact and
            // compares exactly with the preset frequencies. The table stays inside the limits with
            // a margin: the lowest preset, G10 C1 at 662.125, is 0.1 above this lower limit, and
            // the highest, G5 C20 at 697.875, is 0.1 below the upper one.
            objSystem.LowerRangeLimit = 662.025M;
            objSystem.UpperRangeLimit = 697.975M;
            objSystem.Make = "Shure";
            objSystem.Model = "ULX";
            // Range is only the text label of this variant; the numeric bounds set above are what
            // bound the band.
            objSystem.Range = "M1 Groups";
            // The identifier is a fixed literal rather than a value generated at run time, so the
            // model carries the same ModelID on every run; editing the literal changes the
            // identifier seen by every later run.
            objSystem.ModelID = new Guid("{3FCA752F-3A2E-4587-A801-4FAA641BCFFD}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;

            // Each entry pairs a label of the form "Gn, Cm" with a frequency. Every frequency in
            // the table is a multiple of 0.025, and within each group the frequencies rise with
            // the channel number; for example, G1 runs from 663.025 at C1 to 697.675 at C20.
            mypreset[1].Ch = "G1, C1"; mypreset[1].Freq = 663.025M;
            mypreset[2].Ch = "G1, C2"; mypreset[2].Freq = 663.725M;
            mypreset[3].Ch = "G1, C3"; mypreset[3].Freq = 665.7M;
            mypreset[4].Ch = "G1, C4"; mypreset[4].Freq = 667.4M;
            mypreset[5].Ch = "G1, C5"; mypreset[5].Freq = 668.05M;
            mypreset[6].Ch = "G1, C6"; mypreset[6].Freq = 671.475M;
            mypreset[7].Ch = "G1, C7"; mypreset[7].Freq = 672.75M;
            mypreset[8].Ch = "G1, C8"; mypreset[8].Freq = 676.525M;
            mypreset[9].Ch = "G1, C9"; mypreset[9].Freq = 678.45M;
            mypreset[10].Ch = "G1, C10"; mypreset[10].Freq = 683.25M;
            mypreset[11].Ch = "G1, C11"; mypreset[11].Freq = 686.175M;
            mypreset[12].Ch = "G1, C12"; mypreset[12].Freq = 686.75M;
            mypreset[13].Ch = "G1, C13"; mypreset[13].Freq = 687.8M;
            mypreset[14].Ch = "G1, C14"; mypreset[14].Freq = 688.425M;
            mypreset[15].Ch = "G1, C15"; mypreset[15].Freq = 690.95M;
            mypreset[16].Ch = "G1, C16"; mypreset[16].Freq = 691.475M;
            mypreset[17].Ch = "G1, C17"; mypreset[17].Freq = 692.6M;
            mypreset[18].Ch = "G1, C18"; mypreset[18].Freq = 694.775M;
            mypreset[19].Ch = "G1, C19"; mypreset[19].Freq = 695.45M;
            mypreset[20].Ch = "G1, C20"; mypreset[20].Freq = 697.675M;

            mypreset[21].Ch = "G2, C1"; mypreset[21].Freq = 662.225M;
            mypreset[22].Ch = "G2, C2"; mypreset[22].Freq = 663.225M;
            // This 663.725 repeats G1 C2, because the same value may appear in different groups.
            // It also happens with 678.95 (G2 C11 and G6 C11) and 692.4 (G6 C17 and G7 C17), so a
            // frequency alone does not pick out a single entry.
            mypreset[23].Ch = "G2, C3"; mypreset[23].Freq = 663.725M;
            mypreset[24].Ch = "G2, C4"; mypreset[24].Freq = 664.6M;
            mypreset[25].Ch = "G2, C5"; mypreset[25].Freq = 669.6M;
            mypreset[26].Ch = "G2, C6"; mypreset[26].Freq = 670.2M;
            mypreset[27].Ch = "G2, C7"; mypreset[27].Freq = 672.1M;
            mypreset[28].Ch = "G2, C8"; mypreset[28].Freq = 672.525M;
            mypreset[29].Ch = "G2, C9"; mypreset[29].Freq = 673.375M;
            mypreset[30].Ch = "G2, C10"; mypreset[30].Freq = 677.55M;
            mypreset[31].Ch = "G2, C11"; mypreset[31].Freq = 678.95M;
            mypreset[32].Ch = "G2, C12"; mypreset[32].Freq = 684.1M;
            mypreset[33].Ch = "G2, C13"; mypreset[33].Freq = 686.225M;
            mypreset[34].Ch = "G2, C14"; mypreset[34].Freq = 686.85M;
            mypreset[35].Ch = "G2, C15"; mypreset[35].Freq = 688.8M;
            mypreset[36].Ch = "G2, C16"; mypreset[36].Freq = 689.975M;
            mypreset[37].Ch = "G2, C17"; mypreset[37].Freq = 692.275M;
            mypreset[38].Ch = "G2, C18"; mypreset[38].Freq = 695.275M;
            mypreset[39].Ch = "G2, C19"; mypreset[39].Freq = 696.525M;
            mypreset[40].Ch = "G2, C20"; mypreset[40].Freq = 697.075M;

            mypreset[41].Ch = "G3, C1"; mypreset[41].Freq = 662.35M;
            mypreset[42].Ch = "G3, C2"; mypreset[42].Freq = 664.45M;
            mypreset[43].Ch = "G3, C3"; mypreset[43].Freq = 665.525M;
            mypreset[44].Ch = "G3, C4"; mypreset[44].Freq = 667.175M;
            mypreset[45].Ch = "G3, C5"; mypreset[45].Freq = 667.975M;
            mypreset[46].Ch = "G3, C6"; mypreset[46].Freq = 669.525M;
            mypreset[47].Ch = "G3, C7"; mypreset[47].Freq = 670.75M;
            mypreset[48].Ch = "G3, C8"; mypreset[48].Freq = 672.35M;
            mypreset[49].Ch = "G3, C9"; mypreset[49].Freq = 675.55M;
            mypreset[50].Ch = "G3, C10"; mypreset[50].Freq = 676.425M;
            mypreset[51].Ch = "G3, C11"; mypreset[51].Freq = 678.3M;
            mypreset[52].Ch = "G3, C12"; mypreset[52].Freq = 684.5M;
            mypreset[53].Ch = "G3, C13"; mypreset[53].Freq = 685.3M;
            mypreset[54].Ch = "G3, C14"; mypreset[54].Freq = 687.65M;
            mypreset[55].Ch = "G3, C15"; mypreset[55].Freq = 689.125M;
            mypreset[56].Ch = "G3, C16"; mypreset[56].Freq = 691.675M;
            mypreset[57].Ch = "G3, C17"; mypreset[57].Freq = 694.8M;
            mypreset[58].Ch = "G3, C18"; mypreset[58].Freq = 695.4M;
            mypreset[59].Ch = "G3, C19"; mypreset[59].Freq = 696.275M;
            mypreset[60].Ch = "G3, C20"; mypreset[60].Freq = 697.45M;

            mypreset[61].Ch = "G4, C1"; mypreset[61].Freq = 662.75M;
            mypreset[62].Ch = "G4, C2"; mypreset[62].Freq = 663.55M;
            mypreset[63].Ch = "G4, C3"; mypreset[63].Freq = 664.725M;
            mypreset[64].Ch = "G4, C4"; mypreset[64].Freq = 665.5M;
            mypreset[65].Ch = "G4, C5"; mypreset[65].Freq = 668.6M;
            mypreset[66].Ch = "G4, C6"; mypreset[66].Freq = 672.725M;
            mypreset[67].Ch = "G4, C7"; mypreset[67].Freq = 673.4M;
            mypreset[68].Ch = "G4, C8"; mypreset[68].Freq = 674.7M;
            mypreset[69].Ch = "G4, C9"; mypreset[69].Freq = 675.45M;
            mypreset[70].Ch = "G4, C10"; mypreset[70].Freq = 677.225M;
            mypreset[71].Ch = "G4, C11"; mypreset[71].Freq = 679.3M;
            mypreset[72].Ch = "G4, C12"; mypreset[72].Freq = 680.2M;
            mypreset[73].Ch = "G4, C13"; mypreset[73].Freq = 683.65M;
            mypreset[74].Ch = "G4, C14"; mypreset[74].Freq = 688.45M;
            mypreset[75].Ch = "G4, C15"; mypreset[75].Freq = 689.35M;
            mypreset[76].Ch = "G4, C16"; mypreset[76].Freq = 690.6M;
            mypreset[77].Ch = "G4, C17"; mypreset[77].Freq = 691.25M;
            mypreset[78].Ch = "G4, C18"; mypreset[78].Freq = 692.15M;
            mypreset[79].Ch = "G4, C19"; mypreset[79].Freq = 695.35M;
            mypreset[80].Ch = "G4, C20"; mypreset[80].Freq = 696.325M;

            mypreset[81].Ch = "G5, C1"; mypreset[81].Freq = 662.45M;
            mypreset[82].Ch = "G5, C2"; mypreset[82].Freq = 662.95M;
            mypreset[83].Ch = "G5, C3"; mypreset[83].Freq = 665.4M;
            mypreset[84].Ch = "G5, C4"; mypreset[84].Freq = 666.225M;
            mypreset[85].Ch = "G5, C5"; mypreset[85].Freq = 671.2M;
            mypreset[86].Ch = "G5, C6"; mypreset[86].Freq = 672.475M;
            mypreset[87].Ch = "G5, C7"; mypreset[87].Freq = 673.475M;
            mypreset[88].Ch = "G5, C8"; mypreset[88].Freq = 674.1M;
            mypreset[89].Ch = "G5, C9"; mypreset[89].Freq = 675.3M;
            // From G7 onward each group has 19 channels, so group starts no longer fall at
            // multiples of 20: G7 starts at index 121, G8 at 140, G9 at 159 and G10 at 178.
            mypreset[90].Ch = "G5, C10"; mypreset[90].Freq = 677.375M;
            mypreset[91].Ch = "G5, C11"; mypreset[91].Freq = 678.375M;
            mypreset[92].Ch = "G5, C12"; mypreset[92].Freq = 678.975M;
            mypreset[93].Ch = "G5, C13"; mypreset[93].Freq = 681M;
            mypreset[94].Ch = "G5, C14"; mypreset[94].Freq = 686.2M;
            mypreset[95].Ch = "G5, C15"; mypreset[95].Freq = 687.4M;
            mypreset[96].Ch = "G5, C16"; mypreset[96].Freq = 689.025M;
            mypreset[97].Ch = "G5, C17"; mypreset[97].Freq = 689.9M;
            mypreset[98].Ch = "G5, C18"; mypreset[98].Freq = 693.175M;
            mypreset[99].Ch = "G5, C19"; mypreset[99].Freq = 696.175M;
            mypreset[100].Ch = "G5, C20"; mypreset[100].Freq = 697.875M;

            mypreset[101].Ch = "G6, C1"; mypreset[101].Freq = 663.45M;
            mypreset[102].Ch = "G6, C2"; mypreset[102].Freq = 666.475M;
            mypreset[103].Ch = "G6, C3"; mypreset[103].Freq = 667.25M;
            mypreset[104].Ch = "G6, C4"; mypreset[104].Freq = 670.75M;
            mypreset[105].Ch = "G6, C5"; mypreset[105].Freq = 671.475M;
            mypreset[106].Ch = "G6, C6"; mypreset[106].Freq = 673.425M;
            mypreset[107].Ch = "G6, C7"; mypreset[107].Freq = 673.925M;
            mypreset[108].Ch = "G6, C8"; mypreset[108].Freq = 676.825M;
            mypreset[109].Ch = "G6, C9"; mypreset[109].Freq = 677.525M;
            mypreset[110].Ch = "G6, C10"; mypreset[110].Freq = 678.5M;
            mypreset[111].Ch = "G6, C11"; mypreset[111].Freq = 678.95M;
            mypreset[112].Ch = "G6, C12"; mypreset[112].Freq = 685.225M;
            mypreset[113].Ch = "G6, C13"; mypreset[113].Freq = 685.8M;
            mypreset[114].Ch = "G6, C14"; mypreset[114].Freq = 688.325M;
            mypreset[115].Ch = "G6, C15"; mypreset[115].Freq = 689.375M;
            mypreset[116].Ch = "G6, C16"; mypreset[116].Freq = 691.125M;
            mypreset[117].Ch = "G6, C17"; mypreset[117].Freq = 692.4M;
            mypreset[118].Ch = "G6, C18"; mypreset[118].Freq = 695.8M;
            mypreset[119].Ch = "G6, C19"; mypreset[119].Freq = 696.2M;
            mypreset[120].Ch = "G6, C20"; mypreset[120].Freq = 697.425M;

            mypreset[121].Ch = "G7, C1"; mypreset[121].Freq = 663.475M;
            mypreset[122].Ch = "G7, C2"; mypreset[122].Freq = 663.9M;
            mypreset[123].Ch = "G7, C3"; mypreset[123].Freq = 665.75M;
            mypreset[124].Ch = "G7, C4"; mypreset[124].Freq = 666.25M;
            mypreset[125].Ch = "G7, C5"; mypreset[125].Freq = 667.35M;
            mypreset[126].Ch = "G7, C6"; mypreset[126].Freq = 669.825M;
            mypreset[127].Ch = "G7, C7"; mypreset[127].Freq = 672.875M;
            mypreset[128].Ch = "G7, C8"; mypreset[128].Freq = 673.65M;
            mypreset[129].Ch = "G7, C9"; mypreset[129].Freq = 676.8M;
            mypreset[130].Ch = "G7, C10"; mypreset[130].Freq = 678.8M;
            mypreset[131].Ch = "G7, C11"; mypreset[131].Freq = 679.2M;
            mypreset[132].Ch = "G7, C12"; mypreset[132].Freq = 684.325M;
            mypreset[133].Ch = "G7, C13"; mypreset[133].Freq = 686.5M;
            mypreset[134].Ch = "G7, C14"; mypreset[134].Freq = 688.15M;
            mypreset[135].Ch = "G7, C15"; mypreset[135].Freq = 689M;
            mypreset[136].Ch = "G7, C16"; mypreset[136].Freq = 690.525M;
            mypreset[137].Ch = "G7, C17"; mypreset[137].Freq = 692.4M;
            mypreset[138].Ch = "G7, C18"; mypreset[138].Freq = 693.2M;
            mypreset[139].Ch = "G7, C19"; mypreset[139].Freq = 695.25M;

            // Like G7, G8 stops at C19; its last entry, 696.7 at index 158, leaves index 159 free
            // for G9 C1.
            mypreset[140].Ch = "G8, C1"; mypreset[140].Freq = 662.525M;
            mypreset[141].Ch = "G8, C2"; mypreset[141].Freq = 664.5M;
            mypreset[142].Ch = "G8, C3"; mypreset[142].Freq = 668.25M;
            mypreset[143].Ch = "G8, C4"; mypreset[143].Freq = 669.95M;
            mypreset[144].Ch = "G8, C5"; mypreset[144].Freq = 670.375M;
            mypreset[145].Ch = "G8, C6"; mypreset[145].Freq = 672.925M;
            mypreset[146].Ch = "G8, C7"; mypreset[146].Freq = 678.475M;
            mypreset[147].Ch = "G8, C8"; mypreset[147].Freq = 679.15M;
            mypreset[148].Ch = "G8, C9"; mypreset[148].Freq = 680.375M;
            mypreset[149].Ch = "G8, C10"; mypreset[149].Freq = 680.9M;
            mypreset[150].Ch = "G8, C11"; mypreset[150].Freq = 681.9M;
            mypreset[151].Ch = "G8, C12"; mypreset[151].Freq = 684.275M;
            mypreset[152].Ch = "G8, C13"; mypreset[152].Freq = 684.975M;
            mypreset[153].Ch = "G8, C14"; mypreset[153].Freq = 686.125M;
            mypreset[154].Ch = "G8, C15"; mypreset[154].Freq = 692.2M;
            mypreset[155].Ch = "G8, C16"; mypreset[155].Freq = 692.8M;
            mypreset[156].Ch = "G8, C17"; mypreset[156].Freq = 694.125M;
            mypreset[157].Ch = "G8, C18"; mypreset[157].Freq = 695.125M;
            mypreset[158].Ch = "G8, C19"; mypreset[158].Freq = 696.7M;

            mypreset[159].Ch = "G9, C1"; mypreset[159].Freq = 662.55M;
            mypreset[160].Ch = "G9, C2"; mypreset[160].Freq = 663.825M;
            // This 664.5 repeats G8 C2 and 673.375 at G9 C7 repeats G2 C9, so only the label tells
            // these pairs apart.
            mypreset[161].Ch = "G9, C3"; mypreset[161].Freq = 664.5M;
            mypreset[162].Ch = "G9, C4"; mypreset[162].Freq = 665.575M;
            mypreset[163].Ch = "G9, C5"; mypreset[163].Freq = 668.175M;
            mypreset[164].Ch = "G9, C6"; mypreset[164].Freq = 669.175M;
            mypreset[165].Ch = "G9, C7"; mypreset[165].Freq = 673.375M;
            mypreset[166].Ch = "G9, C8"; mypreset[166].Freq = 675.375M;
            mypreset[167].Ch = "G9, C9"; mypreset[167].Freq = 676.475M;
            mypreset[168].Ch = "G9, C10"; mypreset[168].Freq = 678.825M;
            mypreset[169].Ch = "G9, C11"; mypreset[169].Freq = 681.85M;
            mypreset[170].Ch = "G9, C12"; mypreset[170].Freq = 683.525M;
            mypreset[171].Ch = "G9, C13"; mypreset[171].Freq = 685.45M;
            mypreset[172].Ch = "G9, C14"; mypreset[172].Freq = 686.675M;
            mypreset[173].Ch = "G9, C15"; mypreset[173].Freq = 688.725M;
            mypreset[174].Ch = "G9, C16"; mypreset[174].Freq = 691.2M;
            mypreset[175].Ch = "G9, C17"; mypreset[175].Freq = 692.475M;
            mypreset[176].Ch = "G9, C18"; mypreset[176].Freq = 692.9M;
            mypreset[177].Ch = "G9, C19"; mypreset[177].Freq = 696.55M;

            mypreset[178].Ch = "G10, C1"; mypreset[178].Freq = 662.125M;
            mypreset[179].Ch = "G10, C2"; mypreset[179].Freq = 663.05M;
            mypreset[180].Ch = "G10, C3"; mypreset[180].Freq = 664.4M;
            mypreset[181].Ch = "G10, C4"; mypreset[181].Freq = 667.15M;
            mypreset[182].Ch = "G10, C5"; mypreset[182].Freq = 667.8M;
            mypreset[183].Ch = "G10, C6"; mypreset[183].Freq = 669.375M;
            mypreset[184].Ch = "G10, C7"; mypreset[184].Freq = 670.475M;
            mypreset[185].Ch = "G10, C8"; mypreset[185].Freq = 672.9M;
            mypreset[186].Ch = "G10, C9"; mypreset[186].Freq = 679.075M;
            mypreset[187].Ch = "G10, C10"; mypreset[187].Freq = 680.15M;
            // This 681.85 repeats G9 C11, and 695.4 at G10 C18 below repeats G3 C18.
            mypreset[188].Ch = "G10, C11"; mypreset[188].Freq = 681.85M;
            mypreset[189].Ch = "G10, C12"; mypreset[189].Freq = 685.6M;
            mypreset[190].Ch = "G10, C13"; mypreset[190].Freq = 686.6M;
            mypreset[191].Ch = "G10, C14"; mypreset[191].Freq = 687.075M;
            mypreset[192].Ch = "G10, C15"; mypreset[192].Freq = 688.175M;
            mypreset[193].Ch = "G10, C16"; mypreset[193].Freq = 693.5M;
            mypreset[194].Ch = "G10, C17"; mypreset[194].Freq = 694.75M;
            mypreset[195].Ch = "G10, C18"; mypreset[195].Freq = 695.4M;
            // Index 196 is the top slot of the 197-element array, so this entry closes the table;
            // any extra channel would write past the end and throw IndexOutOfRangeException unless
            // the array size is raised.
            mypreset[196].Ch = "G10, C19"; mypreset[196].Freq = 696.85M;

            // The presets are loaded only after every slot from 1 to 196 has been written, and
            // before the object is added, so the list receives the model already holding its
            // complete table.
            objSystem.LoadPresets(mypreset);
            // objSystem is passed by ref, so add is able to reassign this local variable; by this
            // point every field and the preset table have already been set on the object it
            // receives.
            Program.PresetModels.add(ref objSystem);
            // This clears only this method's variable; whatever add kept in the list holds its own
            // reference to the object and is unaffected.
            objSystem = null;

        }

        #endregion



    }
}
