/*
 * Builds fixed preset models and registers them with Program.PresetModels. The two builders shown
 * in full fill a clsSystem with range limits, step, make, model, range label and a fixed GUID.
 * Each then builds a udtPresets table indexed from 1, with element 0 left unused, calls
 * LoadPresets with it and passes the system by ref to add. The Micron bank model lists its 256
 * entries as literals. The ACT-7 5US table is computed in a loop whose base frequency is shifted
 * once to jump a block. Create_Mipro_Models calls the Mipro builders and Create_Linear_Model in a
 * fixed sequence.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region Preset Models

        /// <summary>
        /// Registers the 256-channel bank preset: 16 banks of 16 channels on a 25 kHz grid from
        /// 656.125 to 688.125 MHz.
        /// </summary>
        private static void Micron_EX100_656_688()
		{
            // decimal(lo, mid, hi, negative, scale) divides lo by 10^scale, so 656125 with scale 3
            // is 656.125 MHz and 25 with scale 3 is a 0.025 MHz (25 kHz) step.
            clsSystem objSystem = new clsSystem
            {
                LowerRangeLimit = new decimal(656125, 0, 0, false, 3),
                UpperRangeLimit = new decimal(688125, 0, 0, false, 3),
                FreqStep = new decimal(25, 0, 0, false, 3),
                Make = "Micron",
                Model = "Explorer 100 (256ch)",
                Range = "656-688",
                ModelID = new Guid("{C5974257-53FF-4111-A1FD-C4C3A3F79C21}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };

            // Entries are filled from index 1, so the array is one longer than the channel count
            // and element 0 keeps its default, with a null Ch and a zero Freq.
            DRALAVIA.udtPresets[] objPresets;
            // 256 + 1 gives indices 0..256, so channel n sits at objPresets[n] with no offset.
            objPresets = new DRALAVIA.udtPresets[256 + 1];

            // Ch is "bank/channel" with 16 channels per bank: for index i, bank = (i - 1) / 16 + 1
            // and channel = (i - 1) % 16 + 1, e.g. index 17 is "2/1".
            objPresets[1].Ch = "1/1";
            // The scale varies between entries only so the literal has no trailing zeros: 65625 at
            // scale 2 and 656250 at scale 3 are both 656.25 MHz.
            objPresets[1].Freq = new decimal(656125, 0, 0, false, 3);

            // Entries rise by 0.125 MHz per index, which is five FreqStep units of 0.025. Index 2
            // is 656.125 + 1 × 0.125 = 656.25 MHz, and Freq = 656.125 + (i - 1) × 0.125 holds for
            // every index 1..256.
            objPresets[2].Ch = "1/2";
            // decimal keeps the scale it was built with, so ToString gives 656.25 here but 656.125
            // at index 1. Equality, ordering and arithmetic are not affected by the scale.
            objPresets[2].Freq = new decimal(65625, 0, 0, false, 2);

            objPresets[3].Ch = "1/3";
            // Odd channels use scale 3 in every bank, because their fractions .125, .375, .625 and
            // .875 need three decimal places; here 656375 / 1000 = 656.375 MHz.
            objPresets[3].Freq = new decimal(656375, 0, 0, false, 3);

            objPresets[4].Ch = "1/4";
            // Scale 1 divides by 10: 6565 / 10 = 656.5 MHz, which is 3 × 0.125 above the bank
            // start at index 1.
            objPresets[4].Freq = new decimal(6565, 0, 0, false, 1);

            objPresets[5].Ch = "1/5";
            objPresets[5].Freq = new decimal(656625, 0, 0, false, 3);

            objPresets[6].Ch = "1/6";
            // Channels 2, 6, 10 and 14 in every bank use scale 2, since their fractions .25 and
            // .75 need two places; 65675 / 100 = 656.75 MHz.
            objPresets[6].Freq = new decimal(65675, 0, 0, false, 2);

            objPresets[7].Ch = "1/7";
            // Within a bank the fraction cycles .125, .25, .375, .5, .625, .75, .875, .0 every
            // eight entries, so channels 8 and 16 are whole numbers of MHz.
            objPresets[7].Freq = new decimal(656875, 0, 0, false, 3);

            objPresets[8].Ch = "1/8";
            // The single-argument form takes a whole number of MHz, so decimal(657) is 657.000
            // MHz.
            objPresets[8].Freq = new decimal(657);

            objPresets[9].Ch = "1/9";
            // Channel 9 restarts the fraction cycle at .125. It lies 8 × 0.125 = 1 MHz above
            // channel 1, so 656.125 + 1 = 657.125 MHz.
            objPresets[9].Freq = new decimal(657125, 0, 0, false, 3);

            objPresets[10].Ch = "1/10";
            objPresets[10].Freq = new decimal(65725, 0, 0, false, 2);

            objPresets[11].Ch = "1/11";
            objPresets[11].Freq = new decimal(657375, 0, 0, false, 3);

            objPresets[12].Ch = "1/12";
            // Channel 12 is the second scale-1 entry of the bank, at 656.125 + 11 × 0.125 = 657.5
            // MHz, stored as 6575 / 10.
            objPresets[12].Freq = new decimal(6575, 0, 0, false, 1);

            objPresets[13].Ch = "1/13";
            objPresets[13].Freq = new decimal(657625, 0, 0, false, 3);

            objPresets[14].Ch = "1/14";
            objPresets[14].Freq = new decimal(65775, 0, 0, false, 2);

            objPresets[15].Ch = "1/15";
            objPresets[15].Freq = new decimal(657875, 0, 0, false, 3);

            objPresets[16].Ch = "1/16";
            // Channel 16 closes bank 1 at 656.125 + 15 × 0.125 = 658 MHz. That is exactly 0.125
            // MHz below the first channel of bank 2, so banks meet with no gap or overlap.
            objPresets[16].Freq = new decimal(658);

            // Each bank starts 2 MHz above the previous one, e.g. bank 2 starts at 658.125 MHz, 2
            // MHz above 656.125.
            objPresets[17].Ch = "2/1";
            objPresets[17].Freq = new decimal(658125, 0, 0, false, 3);

            objPresets[18].Ch = "2/2";
            // Index 18 traced: bank (18 - 1) / 16 + 1 = 2 and channel (18 - 1) % 16 + 1 = 2, so
            // "2/2", at 656.125 + 17 × 0.125 = 658.25 MHz.
            objPresets[18].Freq = new decimal(65825, 0, 0, false, 2);

            objPresets[19].Ch = "2/3";
            objPresets[19].Freq = new decimal(658375, 0, 0, false, 3);

            objPresets[20].Ch = "2/4";
            // Bank 2 channel 4 is 658.5 MHz, exactly 2 MHz above bank 1 channel 4 at index 4. The
            // same channel in any two adjacent banks differs by 2 MHz.
            objPresets[20].Freq = new decimal(6585, 0, 0, false, 1);

            objPresets[21].Ch = "2/5";
            objPresets[21].Freq = new decimal(658625, 0, 0, false, 3);

            objPresets[22].Ch = "2/6";
            objPresets[22].Freq = new decimal(65875, 0, 0, false, 2);

            objPresets[23].Ch = "2/7";
            objPresets[23].Freq = new decimal(658875, 0, 0, false, 3);

            objPresets[24].Ch = "2/8";
            objPresets[24].Freq = new decimal(659);

            objPresets[25].Ch = "2/9";
            objPresets[25].Freq = new decimal(659125, 0, 0, false, 3);

            objPresets[26].Ch = "2/10";
            objPresets[26].Freq = new decimal(65925, 0, 0, false, 2);

            objPresets[27].Ch = "2/11";
            objPresets[27].Freq = new decimal(659375, 0, 0, false, 3);

            objPresets[28].Ch = "2/12";
            objPresets[28].Freq = new decimal(6595, 0, 0, false, 1);

            objPresets[29].Ch = "2/13";
            objPresets[29].Freq = new decimal(659625, 0, 0, false, 3);

            objPresets[30].Ch = "2/14";
            objPresets[30].Freq = new decimal(65975, 0, 0, false, 2);

            objPresets[31].Ch = "2/15";
            objPresets[31].Freq = new decimal(659875, 0, 0, false, 3);

            objPresets[32].Ch = "2/16";
            objPresets[32].Freq = new decimal(660);

            // Bank 3 starts at index 33 = 2 × 16 + 1. Its frequency is 656.125 + 32 × 0.125 =
            // 660.125 MHz, which equals 656.125 + 2 × (3 - 1).
            objPresets[33].Ch = "3/1";
            objPresets[33].Freq = new decimal(660125, 0, 0, false, 3);

            objPresets[34].Ch = "3/2";
            objPresets[34].Freq = new decimal(66025, 0, 0, false, 2);

            objPresets[35].Ch = "3/3";
            objPresets[35].Freq = new decimal(660375, 0, 0, false, 3);

            objPresets[36].Ch = "3/4";
            objPresets[36].Freq = new decimal(6605, 0, 0, false, 1);

            objPresets[37].Ch = "3/5";
            objPresets[37].Freq = new decimal(660625, 0, 0, false, 3);

            objPresets[38].Ch = "3/6";
            objPresets[38].Freq = new decimal(66075, 0, 0, false, 2);

            objPresets[39].Ch = "3/7";
            objPresets[39].Freq = new decimal(660875, 0, 0, false, 3);

            // Channel 8 of bank 3 is index 40, at 656.125 + 39 × 0.125 = 661 MHz. Like every
            // channel 8 and 16, it is built with the whole-number decimal constructor.
            objPresets[40].Ch = "3/8";
            objPresets[40].Freq = new decimal(661);

            objPresets[41].Ch = "3/9";
            objPresets[41].Freq = new decimal(661125, 0, 0, false, 3);

            objPresets[42].Ch = "3/10";
            objPresets[42].Freq = new decimal(66125, 0, 0, false, 2);

            objPresets[43].Ch = "3/11";
            objPresets[43].Freq = new decimal(661375, 0, 0, false, 3);

            objPresets[44].Ch = "3/12";
            objPresets[44].Freq = new decimal(6615, 0, 0, false, 1);

            objPresets[45].Ch = "3/13";
            objPresets[45].Freq = new decimal(661625, 0, 0, false, 3);

            objPresets[46].Ch = "3/14";
            objPresets[46].Freq = new decimal(66175, 0, 0, false, 2);

            objPresets[47].Ch = "3/15";
            objPresets[47].Freq = new decimal(661875, 0, 0, false, 3);

            objPresets[48].Ch = "3/16";
            objPresets[48].Freq = new decimal(662);

            // Bank 4 begins at index 49 with 662.125 MHz. The first index of bank b is 16 × (b -
            // 1) + 1, and its frequency is 656.125 + 2 × (b - 1).
            objPresets[49].Ch = "4/1";
            objPresets[49].Freq = new decimal(662125, 0, 0, false, 3);

            objPresets[50].Ch = "4/2";
            objPresets[50].Freq = new decimal(66225, 0, 0, false, 2);

            objPresets[51].Ch = "4/3";
            objPresets[51].Freq = new decimal(662375, 0, 0, false, 3);

            objPresets[52].Ch = "4/4";
            objPresets[52].Freq = new decimal(6625, 0, 0, false, 1);

            objPresets[53].Ch = "4/5";
            objPresets[53].Freq = new decimal(662625, 0, 0, false, 3);

            objPresets[54].Ch = "4/6";
            objPresets[54].Freq = new decimal(66275, 0, 0, false, 2);

            objPresets[55].Ch = "4/7";
            objPresets[55].Freq = new decimal(662875, 0, 0, false, 3);

            objPresets[56].Ch = "4/8";
            objPresets[56].Freq = new decimal(663);

            objPresets[57].Ch = "4/9";
            objPresets[57].Freq = new decimal(663125, 0, 0, false, 3);

            objPresets[58].Ch = "4/10";
            objPresets[58].Freq = new decimal(66325, 0, 0, false, 2);

            objPresets[59].Ch = "4/11";
            objPresets[59].Freq = new decimal(663375, 0, 0, false, 3);

            objPresets[60].Ch = "4/12";
            objPresets[60].Freq = new decimal(6635, 0, 0, false, 1);

            objPresets[61].Ch = "4/13";
            objPresets[61].Freq = new decimal(663625, 0, 0, false, 3);

            objPresets[62].Ch = "4/14";
            objPresets[62].Freq = new decimal(66375, 0, 0, false, 2);

            objPresets[63].Ch = "4/15";
            objPresets[63].Freq = new decimal(663875, 0, 0, false, 3);

            objPresets[64].Ch = "4/16";
            objPresets[64].Freq = new decimal(664);

            // Bank 5 starts at index 65 with 664.125 MHz, which is 8 MHz or 64 entries above index
            // 1.
            objPresets[65].Ch = "5/1";
            objPresets[65].Freq = new decimal(664125, 0, 0, false, 3);

            objPresets[66].Ch = "5/2";
            objPresets[66].Freq = new decimal(66425, 0, 0, false, 2);

            objPresets[67].Ch = "5/3";
            objPresets[67].Freq = new decimal(664375, 0, 0, false, 3);

            objPresets[68].Ch = "5/4";
            objPresets[68].Freq = new decimal(6645, 0, 0, false, 1);

            objPresets[69].Ch = "5/5";
            objPresets[69].Freq = new decimal(664625, 0, 0, false, 3);

            objPresets[70].Ch = "5/6";
            objPresets[70].Freq = new decimal(66475, 0, 0, false, 2);

            objPresets[71].Ch = "5/7";
            objPresets[71].Freq = new decimal(664875, 0, 0, false, 3);

            objPresets[72].Ch = "5/8";
            // Index 72 is channel 8 of bank 5: 656.125 + 71 × 0.125 = 665 MHz.
            objPresets[72].Freq = new decimal(665);

            objPresets[73].Ch = "5/9";
            objPresets[73].Freq = new decimal(665125, 0, 0, false, 3);

            objPresets[74].Ch = "5/10";
            objPresets[74].Freq = new decimal(66525, 0, 0, false, 2);

            objPresets[75].Ch = "5/11";
            objPresets[75].Freq = new decimal(665375, 0, 0, false, 3);

            objPresets[76].Ch = "5/12";
            objPresets[76].Freq = new decimal(6655, 0, 0, false, 1);

            objPresets[77].Ch = "5/13";
            objPresets[77].Freq = new decimal(665625, 0, 0, false, 3);

            objPresets[78].Ch = "5/14";
            objPresets[78].Freq = new decimal(66575, 0, 0, false, 2);

            objPresets[79].Ch = "5/15";
            objPresets[79].Freq = new decimal(665875, 0, 0, false, 3);

            objPresets[80].Ch = "5/16";
            objPresets[80].Freq = new decimal(666);

            // Bank 6 starts at index 81: 656.125 + 80 × 0.125 = 666.125 MHz.
            objPresets[81].Ch = "6/1";
            objPresets[81].Freq = new decimal(666125, 0, 0, false, 3);

            objPresets[82].Ch = "6/2";
            objPresets[82].Freq = new decimal(66625, 0, 0, false, 2);

            objPresets[83].Ch = "6/3";
            objPresets[83].Freq = new decimal(666375, 0, 0, false, 3);

            objPresets[84].Ch = "6/4";
            objPresets[84].Freq = new decimal(6665, 0, 0, false, 1);

            objPresets[85].Ch = "6/5";
            objPresets[85].Freq = new decimal(666625, 0, 0, false, 3);

            objPresets[86].Ch = "6/6";
            objPresets[86].Freq = new decimal(66675, 0, 0, false, 2);

            objPresets[87].Ch = "6/7";
            objPresets[87].Freq = new decimal(666875, 0, 0, false, 3);

            objPresets[88].Ch = "6/8";
            objPresets[88].Freq = new decimal(667);

            objPresets[89].Ch = "6/9";
            objPresets[89].Freq = new decimal(667125, 0, 0, false, 3);

            objPresets[90].Ch = "6/10";
            objPresets[90].Freq = new decimal(66725, 0, 0, false, 2);

            objPresets[91].Ch = "6/11";
            objPresets[91].Freq = new decimal(667375, 0, 0, false, 3);

            objPresets[92].Ch = "6/12";
            objPresets[92].Freq = new decimal(6675, 0, 0, false, 1);

            objPresets[93].Ch = "6/13";
            objPresets[93].Freq = new decimal(667625, 0, 0, false, 3);

            objPresets[94].Ch = "6/14";
            objPresets[94].Freq = new decimal(66775, 0, 0, false, 2);

            objPresets[95].Ch = "6/15";
            objPresets[95].Freq = new decimal(667875, 0, 0, false, 3);

            objPresets[96].Ch = "6/16";
            objPresets[96].Freq = new decimal(668);

            // Bank 7 begins at index 97 with 668.125 MHz, 12 MHz above the first bank.
            objPresets[97].Ch = "7/1";
            objPresets[97].Freq = new decimal(668125, 0, 0, false, 3);

            objPresets[98].Ch = "7/2";
            objPresets[98].Freq = new decimal(66825, 0, 0, false, 2);

            objPresets[99].Ch = "7/3";
            objPresets[99].Freq = new decimal(668375, 0, 0, false, 3);

            // Index 100 traced: integer division gives (100 - 1) / 16 + 1 = 7 and (100 - 1) % 16 +
            // 1 = 4, so "7/4". Its frequency is 656.125 + 99 × 0.125 = 668.5 MHz.
            objPresets[100].Ch = "7/4";
            objPresets[100].Freq = new decimal(6685, 0, 0, false, 1);

            objPresets[101].Ch = "7/5";
            objPresets[101].Freq = new decimal(668625, 0, 0, false, 3);

            objPresets[102].Ch = "7/6";
            objPresets[102].Freq = new decimal(66875, 0, 0, false, 2);

            objPresets[103].Ch = "7/7";
            objPresets[103].Freq = new decimal(668875, 0, 0, false, 3);

            objPresets[104].Ch = "7/8";
            objPresets[104].Freq = new decimal(669);

            objPresets[105].Ch = "7/9";
            objPresets[105].Freq = new decimal(669125, 0, 0, false, 3);

            objPresets[106].Ch = "7/10";
            objPresets[106].Freq = new decimal(66925, 0, 0, false, 2);

            objPresets[107].Ch = "7/11";
            objPresets[107].Freq = new decimal(669375, 0, 0, false, 3);

            objPresets[108].Ch = "7/12";
            objPresets[108].Freq = new decimal(6695, 0, 0, false, 1);

            objPresets[109].Ch = "7/13";
            objPresets[109].Freq = new decimal(669625, 0, 0, false, 3);

            objPresets[110].Ch = "7/14";
            objPresets[110].Freq = new decimal(66975, 0, 0, false, 2);

            objPresets[111].Ch = "7/15";
            objPresets[111].Freq = new decimal(669875, 0, 0, false, 3);

            objPresets[112].Ch = "7/16";
            objPresets[112].Freq = new decimal(670);

            // Bank 8 starts at index 113 with 670.125 MHz. Banks 1-8 together cover 128 entries
            // from 656.125 to 672 MHz.
            objPresets[113].Ch = "8/1";
            objPresets[113].Freq = new decimal(670125, 0, 0, false, 3);

            objPresets[114].Ch = "8/2";
            objPresets[114].Freq = new decimal(67025, 0, 0, false, 2);

            objPresets[115].Ch = "8/3";
            objPresets[115].Freq = new decimal(670375, 0, 0, false, 3);

            objPresets[116].Ch = "8/4";
            objPresets[116].Freq = new decimal(6705, 0, 0, false, 1);

            objPresets[117].Ch = "8/5";
            objPresets[117].Freq = new decimal(670625, 0, 0, false, 3);

            objPresets[118].Ch = "8/6";
            objPresets[118].Freq = new decimal(67075, 0, 0, false, 2);

            objPresets[119].Ch = "8/7";
            objPresets[119].Freq = new decimal(670875, 0, 0, false, 3);

            objPresets[120].Ch = "8/8";
            objPresets[120].Freq = new decimal(671);

            objPresets[121].Ch = "8/9";
            objPresets[121].Freq = new decimal(671125, 0, 0, false, 3);

            objPresets[122].Ch = "8/10";
            objPresets[122].Freq = new decimal(67125, 0, 0, false, 2);

            objPresets[123].Ch = "8/11";
            objPresets[123].Freq = new decimal(671375, 0, 0, false, 3);

            objPresets[124].Ch = "8/12";
            objPresets[124].Freq = new decimal(6715, 0, 0, false, 1);

            objPresets[125].Ch = "8/13";
            objPresets[125].Freq = new decimal(671625, 0, 0, false, 3);

            objPresets[126].Ch = "8/14";
            objPresets[126].Freq = new decimal(67175, 0, 0, false, 2);

            objPresets[127].Ch = "8/15";
            objPresets[127].Freq = new decimal(671875, 0, 0, false, 3);

            // Index 128 ends the first half of the table by count at 672 MHz, which is 656.125 +
            // 127 × 0.125. The second half starts at 672.125.
            objPresets[128].Ch = "8/16";
            objPresets[128].Freq = new decimal(672);

            // Bank 9 starts at index 129 with 672.125 MHz, 16 MHz above index 1.
            objPresets[129].Ch = "9/1";
            objPresets[129].Freq = new decimal(672125, 0, 0, false, 3);

            objPresets[130].Ch = "9/2";
            objPresets[130].Freq = new decimal(67225, 0, 0, false, 2);

            objPresets[131].Ch = "9/3";
            objPresets[131].Freq = new decimal(672375, 0, 0, false, 3);

            objPresets[132].Ch = "9/4";
            objPresets[132].Freq = new decimal(6725, 0, 0, false, 1);

            objPresets[133].Ch = "9/5";
            objPresets[133].Freq = new decimal(672625, 0, 0, false, 3);

            objPresets[134].Ch = "9/6";
            objPresets[134].Freq = new decimal(67275, 0, 0, false, 2);

            objPresets[135].Ch = "9/7";
            objPresets[135].Freq = new decimal(672875, 0, 0, false, 3);

            objPresets[136].Ch = "9/8";
            // Index 136, channel 9/8, is 656.125 + 135 × 0.125 = 673 MHz.
            objPresets[136].Freq = new decimal(673);

            objPresets[137].Ch = "9/9";
            objPresets[137].Freq = new decimal(673125, 0, 0, false, 3);

            objPresets[138].Ch = "9/10";
            objPresets[138].Freq = new decimal(67325, 0, 0, false, 2);

            objPresets[139].Ch = "9/11";
            objPresets[139].Freq = new decimal(673375, 0, 0, false, 3);

            objPresets[140].Ch = "9/12";
            objPresets[140].Freq = new decimal(6735, 0, 0, false, 1);

            objPresets[141].Ch = "9/13";
            objPresets[141].Freq = new decimal(673625, 0, 0, false, 3);

            objPresets[142].Ch = "9/14";
            objPresets[142].Freq = new decimal(67375, 0, 0, false, 2);

            objPresets[143].Ch = "9/15";
            objPresets[143].Freq = new decimal(673875, 0, 0, false, 3);

            objPresets[144].Ch = "9/16";
            objPresets[144].Freq = new decimal(674);

            // Bank 10 at index 145 is the first with a two-digit bank number. From here on labels
            // have one more character, as in "10/1" against "9/1".
            objPresets[145].Ch = "10/1";
            objPresets[145].Freq = new decimal(674125, 0, 0, false, 3);

            objPresets[146].Ch = "10/2";
            objPresets[146].Freq = new decimal(67425, 0, 0, false, 2);

            objPresets[147].Ch = "10/3";
            objPresets[147].Freq = new decimal(674375, 0, 0, false, 3);

            objPresets[148].Ch = "10/4";
            objPresets[148].Freq = new decimal(6745, 0, 0, false, 1);

            objPresets[149].Ch = "10/5";
            objPresets[149].Freq = new decimal(674625, 0, 0, false, 3);

            objPresets[150].Ch = "10/6";
            objPresets[150].Freq = new decimal(67475, 0, 0, false, 2);

            objPresets[151].Ch = "10/7";
            objPresets[151].Freq = new decimal(674875, 0, 0, false, 3);

            objPresets[152].Ch = "10/8";
            objPresets[152].Freq = new decimal(675);

            objPresets[153].Ch = "10/9";
            objPresets[153].Freq = new decimal(675125, 0, 0, false, 3);

            // Ch labels are not zero-padded, so an ordinal string sort would put "10/10" before
            // "10/2" and "10/1" before "2/1". Only the index gives the numeric order.
            objPresets[154].Ch = "10/10";
            objPresets[154].Freq = new decimal(67525, 0, 0, false, 2);

            objPresets[155].Ch = "10/11";
            objPresets[155].Freq = new decimal(675375, 0, 0, false, 3);

            objPresets[156].Ch = "10/12";
            objPresets[156].Freq = new decimal(6755, 0, 0, false, 1);

            objPresets[157].Ch = "10/13";
            objPresets[157].Freq = new decimal(675625, 0, 0, false, 3);

            objPresets[158].Ch = "10/14";
            objPresets[158].Freq = new decimal(67575, 0, 0, false, 2);

            objPresets[159].Ch = "10/15";
            objPresets[159].Freq = new decimal(675875, 0, 0, false, 3);

            objPresets[160].Ch = "10/16";
            objPresets[160].Freq = new decimal(676);

            // Bank 11 starts at index 161 with 676.125 MHz, which is 656.125 + 2 × 10.
            objPresets[161].Ch = "11/1";
            objPresets[161].Freq = new decimal(676125, 0, 0, false, 3);

            objPresets[162].Ch = "11/2";
            objPresets[162].Freq = new decimal(67625, 0, 0, false, 2);

            objPresets[163].Ch = "11/3";
            objPresets[163].Freq = new decimal(676375, 0, 0, false, 3);

            objPresets[164].Ch = "11/4";
            objPresets[164].Freq = new decimal(6765, 0, 0, false, 1);

            objPresets[165].Ch = "11/5";
            objPresets[165].Freq = new decimal(676625, 0, 0, false, 3);

            objPresets[166].Ch = "11/6";
            objPresets[166].Freq = new decimal(67675, 0, 0, false, 2);

            objPresets[167].Ch = "11/7";
            objPresets[167].Freq = new decimal(676875, 0, 0, false, 3);

            objPresets[168].Ch = "11/8";
            objPresets[168].Freq = new decimal(677);

            objPresets[169].Ch = "11/9";
            objPresets[169].Freq = new decimal(677125, 0, 0, false, 3);

            objPresets[170].Ch = "11/10";
            objPresets[170].Freq = new decimal(67725, 0, 0, false, 2);

            objPresets[171].Ch = "11/11";
            objPresets[171].Freq = new decimal(677375, 0, 0, false, 3);

            objPresets[172].Ch = "11/12";
            objPresets[172].Freq = new decimal(6775, 0, 0, false, 1);

            objPresets[173].Ch = "11/13";
            objPresets[173].Freq = new decimal(677625, 0, 0, false, 3);

            objPresets[174].Ch = "11/14";
            objPresets[174].Freq = new decimal(67775, 0, 0, false, 2);

            objPresets[175].Ch = "11/15";
            objPresets[175].Freq = new decimal(677875, 0, 0, false, 3);

            objPresets[176].Ch = "11/16";
            objPresets[176].Freq = new decimal(678);

            // Bank 12 starts at index 177: 656.125 + 176 × 0.125 = 678.125 MHz.
            objPresets[177].Ch = "12/1";
            objPresets[177].Freq = new decimal(678125, 0, 0, false, 3);

            objPresets[178].Ch = "12/2";
            objPresets[178].Freq = new decimal(67825, 0, 0, false, 2);

            objPresets[179].Ch = "12/3";
            objPresets[179].Freq = new decimal(678375, 0, 0, false, 3);

            objPresets[180].Ch = "12/4";
            objPresets[180].Freq = new decimal(6785, 0, 0, false, 1);

            objPresets[181].Ch = "12/5";
            objPresets[181].Freq = new decimal(678625, 0, 0, false, 3);

            objPresets[182].Ch = "12/6";
            objPresets[182].Freq = new decimal(67875, 0, 0, false, 2);

            objPresets[183].Ch = "12/7";
            objPresets[183].Freq = new decimal(678875, 0, 0, false, 3);

            objPresets[184].Ch = "12/8";
            // Index 184 is channel 12/8, at 656.125 + 183 × 0.125 = 679 MHz.
            objPresets[184].Freq = new decimal(679);

            objPresets[185].Ch = "12/9";
            objPresets[185].Freq = new decimal(679125, 0, 0, false, 3);

            objPresets[186].Ch = "12/10";
            objPresets[186].Freq = new decimal(67925, 0, 0, false, 2);

            objPresets[187].Ch = "12/11";
            objPresets[187].Freq = new decimal(679375, 0, 0, false, 3);

            objPresets[188].Ch = "12/12";
            objPresets[188].Freq = new decimal(6795, 0, 0, false, 1);

            objPresets[189].Ch = "12/13";
            objPresets[189].Freq = new decimal(679625, 0, 0, false, 3);

            objPresets[190].Ch = "12/14";
            objPresets[190].Freq = new decimal(67975, 0, 0, false, 2);

            objPresets[191].Ch = "12/15";
            objPresets[191].Freq = new decimal(679875, 0, 0, false, 3);

            objPresets[192].Ch = "12/16";
            objPresets[192].Freq = new decimal(680);

            // Bank 13 starts at index 193 with 680.125 MHz, 24 MHz above the first channel.
            objPresets[193].Ch = "13/1";
            objPresets[193].Freq = new decimal(680125, 0, 0, false, 3);

            objPresets[194].Ch = "13/2";
            objPresets[194].Freq = new decimal(68025, 0, 0, false, 2);

            objPresets[195].Ch = "13/3";
            objPresets[195].Freq = new decimal(680375, 0, 0, false, 3);

            objPresets[196].Ch = "13/4";
            objPresets[196].Freq = new decimal(6805, 0, 0, false, 1);

            objPresets[197].Ch = "13/5";
            objPresets[197].Freq = new decimal(680625, 0, 0, false, 3);

            objPresets[198].Ch = "13/6";
            objPresets[198].Freq = new decimal(68075, 0, 0, false, 2);

            objPresets[199].Ch = "13/7";
            objPresets[199].Freq = new decimal(680875, 0, 0, false, 3);

            objPresets[200].Ch = "13/8";
            objPresets[200].Freq = new decimal(681);

            objPresets[201].Ch = "13/9";
            objPresets[201].Freq = new decimal(681125, 0, 0, false, 3);

            objPresets[202].Ch = "13/10";
            objPresets[202].Freq = new decimal(68125, 0, 0, false, 2);

            objPresets[203].Ch = "13/11";
            objPresets[203].Freq = new decimal(681375, 0, 0, false, 3);

            objPresets[204].Ch = "13/12";
            objPresets[204].Freq = new decimal(6815, 0, 0, false, 1);

            objPresets[205].Ch = "13/13";
            objPresets[205].Freq = new decimal(681625, 0, 0, false, 3);

            objPresets[206].Ch = "13/14";
            objPresets[206].Freq = new decimal(68175, 0, 0, false, 2);

            objPresets[207].Ch = "13/15";
            objPresets[207].Freq = new decimal(681875, 0, 0, false, 3);

            objPresets[208].Ch = "13/16";
            objPresets[208].Freq = new decimal(682);

            // Bank 14 begins at index 209 with 682.125 MHz, which is 656.125 + 2 × 13.
            objPresets[209].Ch = "14/1";
            objPresets[209].Freq = new decimal(682125, 0, 0, false, 3);

            objPresets[210].Ch = "14/2";
            objPresets[210].Freq = new decimal(68225, 0, 0, false, 2);

            objPresets[211].Ch = "14/3";
            objPresets[211].Freq = new decimal(682375, 0, 0, false, 3);

            objPresets[212].Ch = "14/4";
            objPresets[212].Freq = new decimal(6825, 0, 0, false, 1);

            objPresets[213].Ch = "14/5";
            objPresets[213].Freq = new decimal(682625, 0, 0, false, 3);

            objPresets[214].Ch = "14/6";
            objPresets[214].Freq = new decimal(68275, 0, 0, false, 2);

            objPresets[215].Ch = "14/7";
            objPresets[215].Freq = new decimal(682875, 0, 0, false, 3);

            objPresets[216].Ch = "14/8";
            objPresets[216].Freq = new decimal(683);

            objPresets[217].Ch = "14/9";
            objPresets[217].Freq = new decimal(683125, 0, 0, false, 3);

            objPresets[218].Ch = "14/10";
            objPresets[218].Freq = new decimal(68325, 0, 0, false, 2);

            objPresets[219].Ch = "14/11";
            objPresets[219].Freq = new decimal(683375, 0, 0, false, 3);

            objPresets[220].Ch = "14/12";
            objPresets[220].Freq = new decimal(6835, 0, 0, false, 1);

            objPresets[221].Ch = "14/13";
            objPresets[221].Freq = new decimal(683625, 0, 0, false, 3);

            objPresets[222].Ch = "14/14";
            objPresets[222].Freq = new decimal(68375, 0, 0, false, 2);

            objPresets[223].Ch = "14/15";
            objPresets[223].Freq = new decimal(683875, 0, 0, false, 3);

            objPresets[224].Ch = "14/16";
            objPresets[224].Freq = new decimal(684);

            // Bank 15 starts at index 225 with 684.125 MHz, 28 MHz or 224 entries above index 1.
            objPresets[225].Ch = "15/1";
            objPresets[225].Freq = new decimal(684125, 0, 0, false, 3);

            objPresets[226].Ch = "15/2";
            objPresets[226].Freq = new decimal(68425, 0, 0, false, 2);

            objPresets[227].Ch = "15/3";
            objPresets[227].Freq = new decimal(684375, 0, 0, false, 3);

            objPresets[228].Ch = "15/4";
            objPresets[228].Freq = new decimal(6845, 0, 0, false, 1);

            objPresets[229].Ch = "15/5";
            objPresets[229].Freq = new decimal(684625, 0, 0, false, 3);

            objPresets[230].Ch = "15/6";
            objPresets[230].Freq = new decimal(68475, 0, 0, false, 2);

            objPresets[231].Ch = "15/7";
            objPresets[231].Freq = new decimal(684875, 0, 0, false, 3);

            objPresets[232].Ch = "15/8";
            // Channel 15/8 sits at index 232: 656.125 + 231 × 0.125 = 685 MHz.
            objPresets[232].Freq = new decimal(685);

            objPresets[233].Ch = "15/9";
            objPresets[233].Freq = new decimal(685125, 0, 0, false, 3);

            objPresets[234].Ch = "15/10";
            objPresets[234].Freq = new decimal(68525, 0, 0, false, 2);

            objPresets[235].Ch = "15/11";
            objPresets[235].Freq = new decimal(685375, 0, 0, false, 3);

            objPresets[236].Ch = "15/12";
            objPresets[236].Freq = new decimal(6855, 0, 0, false, 1);

            objPresets[237].Ch = "15/13";
            objPresets[237].Freq = new decimal(685625, 0, 0, false, 3);

            objPresets[238].Ch = "15/14";
            objPresets[238].Freq = new decimal(68575, 0, 0, false, 2);

            objPresets[239].Ch = "15/15";
            objPresets[239].Freq = new decimal(685875, 0, 0, false, 3);

            objPresets[240].Ch = "15/16";
            objPresets[240].Freq = new decimal(686);

            // Bank 16, the last, starts at index 241 = 15 × 16 + 1, at 686.125 MHz. It holds the
            // final 16 entries up to 688 MHz.
            objPresets[241].Ch = "16/1";
            objPresets[241].Freq = new decimal(686125, 0, 0, false, 3);

            objPresets[242].Ch = "16/2";
            objPresets[242].Freq = new decimal(68625, 0, 0, false, 2);

            objPresets[243].Ch = "16/3";
            objPresets[243].Freq = new decimal(686375, 0, 0, false, 3);

            objPresets[244].Ch = "16/4";
            objPresets[244].Freq = new decimal(6865, 0, 0, false, 1);

            objPresets[245].Ch = "16/5";
            objPresets[245].Freq = new decimal(686625, 0, 0, false, 3);

            objPresets[246].Ch = "16/6";
            objPresets[246].Freq = new decimal(68675, 0, 0, false, 2);

            objPresets[247].Ch = "16/7";
            objPresets[247].Freq = new decimal(686875, 0, 0, false, 3);

            // Index 248, channel 16/8, is 656.125 + 247 × 0.125 = 687 MHz, the last mid-bank whole
            // number in the table.
            objPresets[248].Ch = "16/8";
            objPresets[248].Freq = new decimal(687);

            objPresets[249].Ch = "16/9";
            objPresets[249].Freq = new decimal(687125, 0, 0, false, 3);

            objPresets[250].Ch = "16/10";
            objPresets[250].Freq = new decimal(68725, 0, 0, false, 2);

            objPresets[251].Ch = "16/11";
            objPresets[251].Freq = new decimal(687375, 0, 0, false, 3);

            objPresets[252].Ch = "16/12";
            objPresets[252].Freq = new decimal(6875, 0, 0, false, 1);

            objPresets[253].Ch = "16/13";
            objPresets[253].Freq = new decimal(687625, 0, 0, false, 3);

            objPresets[254].Ch = "16/14";
            objPresets[254].Freq = new decimal(68775, 0, 0, false, 2);

            objPresets[255].Ch = "16/15";
            objPresets[255].Freq = new decimal(687875, 0, 0, false, 3);

            // Index 256 = 16 × 16 is the last entry: 656.125 + 255 × 0.125 = 688 MHz. The table
            // therefore spans 31.875 MHz, and every entry lies between the 656.125 and 688.125 MHz
            // range limits.
            objPresets[256].Ch = "16/16";
            objPresets[256].Freq = new decimal(688);


            // The table must be complete before LoadPresets, because the system is registered
            // right after it.
            objSystem.LoadPresets(objPresets);
            // Passed by ref, so the registry receives this variable and not a copy of the
            // reference.
            Program.PresetModels.add(ref objSystem);

            // This clears only the local reference; the registered entry is unaffected.
            objSystem = null;
        }

        /// <summary>
        /// Registers the Mipro presets. They are added one at a time, in the order of the calls
        /// below.
        /// </summary>
        private static void Create_Mipro_Models()
		{
			//ACT-7
            Mipro_ACT7_5US_All();
            // The arguments give a 526-698 MHz range on a 25 kHz step, with no channel table of
            // its own here.
            Create_Linear_Model("Mipro", "ACT-7", "6UA All", new decimal(526), new decimal(698), new decimal(25, 0, 0, false, 3), new decimal(0), new decimal(0), new decimal(0), new decimal(0), true, "{A2031374-CF73-402B-BAD9-03E1688EED29}", new Color());
            // In both the linear All models and the group calls, the 5US range comes before 6UA,
            // so the ACT-7 ranges keep one order at both levels.
            Mipro_ACT7_5US_Groups();
            Mipro_ACT7_6UA_Groups();
            //ACT 311
            Create_Linear_Model("Mipro", "ACT-311/312", "6A All", new decimal(620), new decimal(644), new decimal(25, 0, 0, false, 3), new decimal(0), new decimal(0), new decimal(0), new decimal(0), true, "{65D28BDC-DFD0-403E-A451-0893CBEBAC99}", new Color());
            // Each ACT-311/312 All model is followed by the method named for the same range
            // letter. So the 6A groups method runs before any 6B call.
            Mipro_ACT311_6A_Groups();
            // The three ACT-311/312 ranges are each 24 MHz wide and adjacent. 644 MHz is the upper
            // limit of 6A and the lower limit of 6B, and 668 MHz joins 6B to 6C in the same way.
            Create_Linear_Model("Mipro", "ACT-311/312", "6B All", new decimal(644), new decimal(668), new decimal(25, 0, 0, false, 3), new decimal(0), new decimal(0), new decimal(0), new decimal(0), true, "{7E5B871F-88AE-4651-BB63-144B1D505D7E}", new Color());
            Mipro_ACT311_6B_Groups();
            // Every Create_Linear_Model call here passes the same make, the same four decimal(0)
            // arguments, the same true flag and new Color(), which equals Color.Empty. Only the
            // model, range label, limits and GUID string differ.
            Create_Linear_Model("Mipro", "ACT-311/312", "6C All", new decimal(668), new decimal(692), new decimal(25, 0, 0, false, 3), new decimal(0), new decimal(0), new decimal(0), new decimal(0), true, "{619E6DFE-9BD1-4594-8134-7A117CAF3F4C}", new Color());
            Mipro_ACT311_6C_Groups();
            //ACT-818
            Mipro_ACT818_5E_Groups();
            // ACT-818 gets no All linear model in this method. Only the 5E, 5F and 6E group
            // methods are called, in that order.
            Mipro_ACT818_5F_Groups();
            Mipro_ACT818_6E_Groups();
		}

        /// <summary>
        /// Builds the 5US "All" table as a 25 kHz grid from 554 to 638 MHz with one skipped block
        /// in the middle, so its frequencies are computed rather than listed.
        /// </summary>
        private static void Mipro_ACT7_5US_All()
        {
            // UHFSDFull1 serves first as the lower range limit and later as the moving base of the
            // grid. The loop shifts it once, so it must be copied into LowerRangeLimit before the
            // loop runs.
            decimal UHFSDFull1 = new decimal(554);
            // This feeds only UpperRangeLimit. The array size below reads
            // objSystem.UpperRangeLimit, which holds the same 638 MHz, rather than this variable.
            decimal UHFSDFull2 = new decimal(638);
            clsSystem objSystem = new clsSystem
            {
                LowerRangeLimit = UHFSDFull1,
                UpperRangeLimit = UHFSDFull2,
                FreqStep = new decimal(25, 0, 0, false, 3),
                Make = "Mipro",
                Model = "ACT-7",
                Range = "5US All",
                ModelID = new Guid("{5A0B7C37-33EA-4F8E-B258-BBB73C703819}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };
			// The size takes the full span minus the 6.2 MHz the loop skips, at 25 kHz a channel:
			// (638 - 554 - 6.2) / 0.025 = 3112 channels, and +1 for the unused index 0 gives 3113
			// elements.
			DRALAVIA.udtPresets[] objPresets = new DRALAVIA.udtPresets[Convert.ToInt32((objSystem.UpperRangeLimit - UHFSDFull1 - new decimal(62, 0, 0, false, 1)) / new decimal(25, 0, 0, false, 3)) + 1];
			// The loop uses indices 1..3112, which matches the 1-based layout of the bank preset
			// tables.
			int i = 0;
			// GetUpperBound(0) is the last valid index, 3112, because element 0 is kept unused.
			for (i = 1; i <= objPresets.GetUpperBound(0); i++)
			{
                // Each frequency is the current base plus (i - 1) steps. The base is read again on
                // every pass, so a change to it only affects the entries that follow.
                objPresets[i].Freq = UHFSDFull1 + (i - 1) * new decimal(25, 0, 0, false, 3);
				// The test compares decimals exactly, so 607.875 is hit only if the base plus (i -
				// 1) steps lands on it exactly.
				if (objPresets[i].Freq == new decimal(607875, 0, 0, false, 3))
				{
                    // Moving the base up by 6.225 MHz makes the next entry 560.225 + 2156 * 0.025
                    // = 614.125 MHz. The block 607.900-614.100 is skipped, a 6.25 MHz jump over
                    // one normal step.
                    UHFSDFull1 = UHFSDFull1 + new decimal(6225, 0, 0, false, 3);
				}
			}

			// The shifted base has been used only for the table, so LowerRangeLimit keeps its
			// value of 554 MHz.
			objSystem.LoadPresets(objPresets);
			// Entries 1..2156 run from 554 to 607.875 MHz, and entries 2157..3112 run from 614.125
			// to 638 MHz, so 2156 + 956 = 3112. The last is 560.225 + 3111 × 0.025 = 638.000,
			// equal to UpperRangeLimit.
			Program.PresetModels.add(ref objSystem);
			// add has returned by now, so this replaces whatever add left in the variable and does
			// not change anything add kept.
			objSystem = null;
        }
        #endregion
    }
}
