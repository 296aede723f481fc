/*
 * Builds seven prebuilt Shure system preset models and registers each one in Program.PresetModels.
 * Every method runs the same sequence. It creates a clsSystem and sets its range limits, make,
 * model, range, a fixed ModelID Guid and the IsPrebuilt and IsBasicEdition flags, then fills a
 * udtPresets array from index 1 upward, passes the array to LoadPresets and adds the system by ref
 * to Program.PresetModels. The two UC methods write out every channel/frequency pair as a literal
 * table, while the UHF and UHF-R methods compute frequencies on an even grid from the lower limit.
 * In every method the first and last filled frequencies equal LowerRangeLimit and UpperRangeLimit.
 */
using System;
using System.Windows.Forms;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        ///     Creates a Shure UC Series UA-range system preset model and adds it to the 
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_UC_UA()
        {
            // No FreqStep is assigned for this model, unlike the UHF and UHF-R methods below; its
            // presets come from the literal table that follows rather than from a computed grid.
            var _with1 = new clsSystem();
            // The limits match the first table entry (782.125) and the last (805.875), so the
            // whole table lies inside the stated range.
            _with1.LowerRangeLimit = (decimal)782.125;
            _with1.UpperRangeLimit = (decimal)805.875;
            _with1.Make = "Shure";
            _with1.Model = "UC";
            _with1.Range = "UA";
            // A fixed Guid literal gives this model the same ModelID on every run; each of the
            // seven methods here uses a different literal.
            _with1.ModelID = new System.Guid("{B2E44B43-7656-4426-BEFD-DF38FA34C06F}");
            // Both flags are set to true in every method in this file.
            _with1.IsPrebuilt = true;
            _with1.IsBasicEdition = true;

            // Length 112 holds 111 entries at indices 1 to 111; index 0 is never written and keeps
            // its default value.
            udtPresets[] udtTmp = new udtPresets[112];
            // Entries are listed in ascending frequency order. One Ch string can name several
            // comma-separated channel codes that share a single frequency, as "31, 51" does at
            // 782.625 in entry 2.
            udtTmp[1].Ch = "71";
            udtTmp[1].Freq = (decimal)782.125;
            udtTmp[2].Ch = "31, 51";
            udtTmp[2].Freq = (decimal)782.625;
            udtTmp[3].Ch = "11";
            udtTmp[3].Freq = (decimal)782.75;
            udtTmp[4].Ch = "72";
            udtTmp[4].Freq = (decimal)783;
            // Three codes share 783.125 here, the most that any single entry in this table
            // carries.
            udtTmp[5].Ch = "21, 32, 61";
            udtTmp[5].Freq = (decimal)783.125;
            udtTmp[6].Ch = "12";
            udtTmp[6].Freq = (decimal)783.375;
            udtTmp[7].Ch = "73";
            udtTmp[7].Freq = (decimal)783.625;
            udtTmp[8].Ch = "22, 62";
            udtTmp[8].Freq = (decimal)783.75;
            udtTmp[9].Ch = "33";
            udtTmp[9].Freq = (decimal)783.875;
            udtTmp[10].Ch = "52";
            udtTmp[10].Freq = (decimal)784.25;
            udtTmp[11].Ch = "23";
            udtTmp[11].Freq = (decimal)784.625;
            udtTmp[12].Ch = "63";
            udtTmp[12].Freq = (decimal)784.75;
            udtTmp[13].Ch = "74";
            udtTmp[13].Freq = (decimal)784.875;
            udtTmp[14].Ch = "13, 53";
            udtTmp[14].Freq = (decimal)785.125;
            udtTmp[15].Ch = "64";
            udtTmp[15].Freq = (decimal)785.5;
            udtTmp[16].Ch = "34";
            udtTmp[16].Freq = (decimal)785.625;
            udtTmp[17].Ch = "24";
            udtTmp[17].Freq = (decimal)785.75;
            udtTmp[18].Ch = "75";
            udtTmp[18].Freq = (decimal)785.875;
            udtTmp[19].Ch = "14, 80";
            udtTmp[19].Freq = (decimal)786;
            udtTmp[20].Ch = "00";
            udtTmp[20].Freq = (decimal)786.25;
            udtTmp[21].Ch = "54";
            udtTmp[21].Freq = (decimal)786.375;
            udtTmp[22].Ch = "25";
            udtTmp[22].Freq = (decimal)786.5;
            udtTmp[23].Ch = "81";
            udtTmp[23].Freq = (decimal)786.75;
            udtTmp[24].Ch = "65";
            udtTmp[24].Freq = (decimal)786.875;
            udtTmp[25].Ch = "55";
            udtTmp[25].Freq = (decimal)787.125;
            udtTmp[26].Ch = "15, 76";
            udtTmp[26].Freq = (decimal)787.25;
            udtTmp[27].Ch = "01";
            udtTmp[27].Freq = (decimal)787.5;
            udtTmp[28].Ch = "35";
            udtTmp[28].Freq = (decimal)787.875;
            udtTmp[29].Ch = "26, 90";
            udtTmp[29].Freq = (decimal)788.125;
            udtTmp[30].Ch = "16";
            udtTmp[30].Freq = (decimal)788.25;
            udtTmp[31].Ch = "77, 82";
            udtTmp[31].Freq = (decimal)788.375;
            udtTmp[32].Ch = "02, 41";
            udtTmp[32].Freq = (decimal)788.5;
            udtTmp[33].Ch = "66";
            udtTmp[33].Freq = (decimal)788.75;
            udtTmp[34].Ch = "17, 27";
            udtTmp[34].Freq = (decimal)788.875;
            udtTmp[35].Ch = "42, 78";
            udtTmp[35].Freq = (decimal)789;
            udtTmp[36].Ch = "03, 36, 83";
            udtTmp[36].Freq = (decimal)789.125;
            udtTmp[37].Ch = "91";
            udtTmp[37].Freq = (decimal)789.375;
            udtTmp[38].Ch = "67";
            udtTmp[38].Freq = (decimal)789.75;
            udtTmp[39].Ch = "37, 79";
            udtTmp[39].Freq = (decimal)789.875;
            udtTmp[40].Ch = "18";
            udtTmp[40].Freq = (decimal)790;
            udtTmp[41].Ch = "43, 92";
            udtTmp[41].Freq = (decimal)790.125;
            udtTmp[42].Ch = "04, 28";
            udtTmp[42].Freq = (decimal)790.25;
            // Channel codes are opaque strings; letters such as the A here are stored exactly as
            // written and never parsed in this method.
            udtTmp[43].Ch = "68, 7A";
            udtTmp[43].Freq = (decimal)790.375;
            udtTmp[44].Ch = "84";
            udtTmp[44].Freq = (decimal)790.5;
            udtTmp[45].Ch = "19, 44";
            udtTmp[45].Freq = (decimal)790.875;
            udtTmp[46].Ch = "29";
            udtTmp[46].Freq = (decimal)791;
            udtTmp[47].Ch = "05, 38";
            udtTmp[47].Freq = (decimal)791.125;
            udtTmp[48].Ch = "85";
            udtTmp[48].Freq = (decimal)791.25;
            udtTmp[49].Ch = "93";
            udtTmp[49].Freq = (decimal)791.375;
            udtTmp[50].Ch = "69";
            udtTmp[50].Freq = (decimal)791.625;
            udtTmp[51].Ch = "1A, 45";
            udtTmp[51].Freq = (decimal)792.25;
            udtTmp[52].Ch = "06";
            udtTmp[52].Freq = (decimal)792.5;
            udtTmp[53].Ch = "2A, 39, 7B";
            udtTmp[53].Freq = (decimal)792.875;
            udtTmp[54].Ch = "46";
            udtTmp[54].Freq = (decimal)793;
            udtTmp[55].Ch = "6A, 86, 94";
            udtTmp[55].Freq = (decimal)793.125;
            udtTmp[56].Ch = "3A";
            udtTmp[56].Freq = (decimal)793.375;
            udtTmp[57].Ch = "95";
            udtTmp[57].Freq = (decimal)793.625;
            udtTmp[58].Ch = "56, 7C";
            udtTmp[58].Freq = (decimal)794.125;
            udtTmp[59].Ch = "3B";
            udtTmp[59].Freq = (decimal)794.875;
            udtTmp[60].Ch = "96";
            udtTmp[60].Freq = (decimal)795.125;
            udtTmp[61].Ch = "1B, 57";
            udtTmp[61].Freq = (decimal)795.25;
            udtTmp[62].Ch = "3C";
            udtTmp[62].Freq = (decimal)795.375;
            udtTmp[63].Ch = "07";
            udtTmp[63].Freq = (decimal)795.5;
            udtTmp[64].Ch = "7D, 97";
            udtTmp[64].Freq = (decimal)795.625;
            udtTmp[65].Ch = "1C";
            udtTmp[65].Freq = (decimal)796;
            udtTmp[66].Ch = "3D";
            udtTmp[66].Freq = (decimal)796.125;
            udtTmp[67].Ch = "08";
            udtTmp[67].Freq = (decimal)796.25;
            udtTmp[68].Ch = "7E, 98";
            udtTmp[68].Freq = (decimal)796.375;
            udtTmp[69].Ch = "2B, 47";
            udtTmp[69].Freq = (decimal)796.5;
            udtTmp[70].Ch = "87";
            udtTmp[70].Freq = (decimal)796.75;
            udtTmp[71].Ch = "58";
            udtTmp[71].Freq = (decimal)796.875;
            udtTmp[72].Ch = "1D, 59";
            udtTmp[72].Freq = (decimal)797.625;
            udtTmp[73].Ch = "09, 2C";
            udtTmp[73].Freq = (decimal)797.875;
            udtTmp[74].Ch = "48";
            udtTmp[74].Freq = (decimal)798;
            udtTmp[75].Ch = "7F, 88";
            udtTmp[75].Freq = (decimal)798.125;
            udtTmp[76].Ch = "3E";
            udtTmp[76].Freq = (decimal)798.25;
            udtTmp[77].Ch = "99";
            udtTmp[77].Freq = (decimal)798.5;
            udtTmp[78].Ch = "2D";
            udtTmp[78].Freq = (decimal)798.625;
            udtTmp[79].Ch = "1E, 49";
            udtTmp[79].Freq = (decimal)798.75;
            udtTmp[80].Ch = "89";
            udtTmp[80].Freq = (decimal)798.875;
            udtTmp[81].Ch = "0A";
            udtTmp[81].Freq = (decimal)799;
            udtTmp[82].Ch = "5A";
            udtTmp[82].Freq = (decimal)799.25;
            udtTmp[83].Ch = "3F, 70";
            udtTmp[83].Freq = (decimal)799.625;
            udtTmp[84].Ch = "2E, 4A";
            udtTmp[84].Freq = (decimal)799.75;
            udtTmp[85].Ch = "9A";
            udtTmp[85].Freq = (decimal)799.875;
            udtTmp[86].Ch = "8A";
            udtTmp[86].Freq = (decimal)800;
            udtTmp[87].Ch = "1F";
            udtTmp[87].Freq = (decimal)800.25;
            udtTmp[88].Ch = "2F, 5B";
            udtTmp[88].Freq = (decimal)800.375;
            udtTmp[89].Ch = "0B, 4B, 6B";
            udtTmp[89].Freq = (decimal)800.5;
            udtTmp[90].Ch = "8B";
            udtTmp[90].Freq = (decimal)800.625;
            udtTmp[91].Ch = "0C, 6C";
            udtTmp[91].Freq = (decimal)801;
            udtTmp[92].Ch = "8C, 9B";
            udtTmp[92].Freq = (decimal)801.625;
            udtTmp[93].Ch = "6D";
            udtTmp[93].Freq = (decimal)801.75;
            udtTmp[94].Ch = "4C";
            udtTmp[94].Freq = (decimal)801.875;
            udtTmp[95].Ch = "5C, 9C";
            udtTmp[95].Freq = (decimal)802.375;
            udtTmp[96].Ch = "4D";
            udtTmp[96].Freq = (decimal)802.5;
            udtTmp[97].Ch = "0D";
            udtTmp[97].Freq = (decimal)802.75;
            udtTmp[98].Ch = "5D";
            udtTmp[98].Freq = (decimal)802.875;
            udtTmp[99].Ch = "4E, 6E";
            udtTmp[99].Freq = (decimal)803.5;
            udtTmp[100].Ch = "5E, 8D, 9D";
            udtTmp[100].Freq = (decimal)803.625;
            udtTmp[101].Ch = "0E";
            udtTmp[101].Freq = (decimal)803.75;
            udtTmp[102].Ch = "6F, 8E";
            udtTmp[102].Freq = (decimal)804.125;
            udtTmp[103].Ch = "4F";
            udtTmp[103].Freq = (decimal)804.25;
            udtTmp[104].Ch = "5F";
            udtTmp[104].Freq = (decimal)804.625;
            udtTmp[105].Ch = "50, 9E";
            udtTmp[105].Freq = (decimal)805.125;
            udtTmp[106].Ch = "0F";
            udtTmp[106].Freq = (decimal)805.25;
            udtTmp[107].Ch = "8F";
            udtTmp[107].Freq = (decimal)805.375;
            udtTmp[108].Ch = "40";
            udtTmp[108].Freq = (decimal)805.5;
            udtTmp[109].Ch = "30, 60";
            udtTmp[109].Freq = (decimal)805.625;
            udtTmp[110].Ch = "10, 20";
            udtTmp[110].Freq = (decimal)805.75;
            // The last entry sits exactly on UpperRangeLimit (805.875), closing the table at the
            // top of the range.
            udtTmp[111].Ch = "9F";
            udtTmp[111].Freq = (decimal)805.875;
            // LoadPresets receives the whole array, including the unwritten element 0, once all
            // 111 entries are in place.
            _with1.LoadPresets(udtTmp);
            // The system is passed by ref, so add is able to replace the local variable; it is
            // called only after LoadPresets has filled the presets.
            Program.PresetModels.add(ref _with1);
            // Clearing the local affects only this variable, not whatever add stored in the
            // collection.
            _with1 = null;
        } // Shure_UC_UA


        /// <summary>
        ///     Creates a Shure UC Series UB-range system preset model and adds it to the 
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_UC_UB()
        {
            // Follows the same steps as Shure_UC_UA, with a lower band from 692.125 to 715.875 and
            // a separate Guid.
            var _with2 = new clsSystem();
            _with2.LowerRangeLimit = (decimal)692.125;
            _with2.UpperRangeLimit = (decimal)715.875;
            _with2.Make = "Shure";
            _with2.Model = "UC";
            _with2.Range = "UB";
            _with2.ModelID = new System.Guid("{7C4D16D2-3897-4dba-B182-FA9A7B9B0C17}");
            _with2.IsPrebuilt = true;
            _with2.IsBasicEdition = true;

            // Length 113 holds 112 entries at indices 1 to 112, one more entry than the UA table;
            // index 0 is left unwritten.
            udtPresets[] udtTmp = new udtPresets[113];
            // The first entry is at LowerRangeLimit and is shared by three channel codes.
            udtTmp[1].Ch = "21, 61, 71";
            udtTmp[1].Freq = (decimal)692.125;
            udtTmp[2].Ch = "31";
            udtTmp[2].Freq = (decimal)692.25;
            udtTmp[3].Ch = "80";
            udtTmp[3].Freq = (decimal)692.375;
            udtTmp[4].Ch = "11, 51, 90";
            udtTmp[4].Freq = (decimal)692.5;
            udtTmp[5].Ch = "22";
            udtTmp[5].Freq = (decimal)692.625;
            udtTmp[6].Ch = "00, 72";
            udtTmp[6].Freq = (decimal)693.125;
            udtTmp[7].Ch = "52";
            udtTmp[7].Freq = (decimal)693.25;
            udtTmp[8].Ch = "12, 23";
            udtTmp[8].Freq = (decimal)693.375;
            udtTmp[9].Ch = "62";
            udtTmp[9].Freq = (decimal)693.5;
            udtTmp[10].Ch = "73";
            udtTmp[10].Freq = (decimal)693.625;
            udtTmp[11].Ch = "63";
            udtTmp[11].Freq = (decimal)694.125;
            udtTmp[12].Ch = "53";
            udtTmp[12].Freq = (decimal)694.25;
            udtTmp[13].Ch = "24";
            udtTmp[13].Freq = (decimal)694.375;
            udtTmp[14].Ch = "13";
            udtTmp[14].Freq = (decimal)694.5;
            udtTmp[15].Ch = "74";
            udtTmp[15].Freq = (decimal)694.625;
            udtTmp[16].Ch = "14, 54";
            udtTmp[16].Freq = (decimal)695;
            udtTmp[17].Ch = "25, 32, 64";
            udtTmp[17].Freq = (decimal)695.125;
            udtTmp[18].Ch = "55";
            udtTmp[18].Freq = (decimal)695.5;
            udtTmp[19].Ch = "65";
            udtTmp[19].Freq = (decimal)695.75;
            udtTmp[20].Ch = "33, 75, 9F";
            udtTmp[20].Freq = (decimal)695.875;
            udtTmp[21].Ch = "56";
            udtTmp[21].Freq = (decimal)696.25;
            udtTmp[22].Ch = "8F";
            udtTmp[22].Freq = (decimal)696.375;
            udtTmp[23].Ch = "76";
            udtTmp[23].Freq = (decimal)696.5;
            udtTmp[24].Ch = "15, 66";
            udtTmp[24].Freq = (decimal)697;
            udtTmp[25].Ch = "34";
            udtTmp[25].Freq = (decimal)697.125;
            udtTmp[26].Ch = "57";
            udtTmp[26].Freq = (decimal)697.25;
            udtTmp[27].Ch = "0F, 9E";
            udtTmp[27].Freq = (decimal)697.625;
            udtTmp[28].Ch = "67";
            udtTmp[28].Freq = (decimal)697.75;
            udtTmp[29].Ch = "77";
            udtTmp[29].Freq = (decimal)697.875;
            udtTmp[30].Ch = "16, 58";
            udtTmp[30].Freq = (decimal)698;
            udtTmp[31].Ch = "41, 9D";
            udtTmp[31].Freq = (decimal)698.125;
            udtTmp[32].Ch = "35";
            udtTmp[32].Freq = (decimal)698.625;
            udtTmp[33].Ch = "26, 42, 78";
            udtTmp[33].Freq = (decimal)698.875;
            udtTmp[34].Ch = "9C";
            udtTmp[34].Freq = (decimal)699;
            udtTmp[35].Ch = "68";
            udtTmp[35].Freq = (decimal)699.125;
            udtTmp[36].Ch = "17";
            udtTmp[36].Freq = (decimal)699.25;
            udtTmp[37].Ch = "0E, 27";
            udtTmp[37].Freq = (decimal)699.375;
            udtTmp[38].Ch = "18";
            udtTmp[38].Freq = (decimal)699.75;
            udtTmp[39].Ch = "36, 8E";
            udtTmp[39].Freq = (decimal)699.875;
            udtTmp[40].Ch = "0D, 43";
            udtTmp[40].Freq = (decimal)700;
            udtTmp[41].Ch = "69";
            udtTmp[41].Freq = (decimal)700.125;
            udtTmp[42].Ch = "79";
            udtTmp[42].Freq = (decimal)700.5;
            // Four codes share 700.625 here, the only entry in either UC table that carries four.
            udtTmp[43].Ch = "28, 37, 44, 9B";
            udtTmp[43].Freq = (decimal)700.625;
            udtTmp[44].Ch = "0C";
            udtTmp[44].Freq = (decimal)700.875;
            udtTmp[45].Ch = "45, 7A";
            udtTmp[45].Freq = (decimal)701.5;
            udtTmp[46].Ch = "38, 6A";
            udtTmp[46].Freq = (decimal)701.625;
            udtTmp[47].Ch = "8D";
            udtTmp[47].Freq = (decimal)701.875;
            udtTmp[48].Ch = "46";
            udtTmp[48].Freq = (decimal)702;
            udtTmp[49].Ch = "6B";
            udtTmp[49].Freq = (decimal)702.25;
            udtTmp[50].Ch = "39";
            udtTmp[50].Freq = (decimal)702.375;
            udtTmp[51].Ch = "9A";
            udtTmp[51].Freq = (decimal)702.5;
            udtTmp[52].Ch = "8C";
            udtTmp[52].Freq = (decimal)702.625;
            udtTmp[53].Ch = "47";
            udtTmp[53].Freq = (decimal)702.75;
            udtTmp[54].Ch = "19";
            udtTmp[54].Freq = (decimal)702.875;
            udtTmp[55].Ch = "29";
            udtTmp[55].Freq = (decimal)703.125;
            udtTmp[56].Ch = "7B";
            udtTmp[56].Freq = (decimal)703.375;
            udtTmp[57].Ch = "3A, 8B";
            udtTmp[57].Freq = (decimal)703.625;
            udtTmp[58].Ch = "1A, 48";
            udtTmp[58].Freq = (decimal)703.75;
            udtTmp[59].Ch = "7C";
            udtTmp[59].Freq = (decimal)703.875;
            udtTmp[60].Ch = "99";
            udtTmp[60].Freq = (decimal)704.125;
            udtTmp[61].Ch = "3B, 49";
            udtTmp[61].Freq = (decimal)704.375;
            udtTmp[62].Ch = "59";
            udtTmp[62].Freq = (decimal)704.5;
            udtTmp[63].Ch = "2A";
            udtTmp[63].Freq = (decimal)704.625;
            udtTmp[64].Ch = "0B";
            udtTmp[64].Freq = (decimal)705.125;
            udtTmp[65].Ch = "1B";
            udtTmp[65].Freq = (decimal)705.5;
            udtTmp[66].Ch = "7D";
            udtTmp[66].Freq = (decimal)705.875;
            udtTmp[67].Ch = "5A";
            udtTmp[67].Freq = (decimal)706;
            udtTmp[68].Ch = "8A";
            udtTmp[68].Freq = (decimal)706.25;
            udtTmp[69].Ch = "2B";
            udtTmp[69].Freq = (decimal)706.375;
            udtTmp[70].Ch = "0A";
            udtTmp[70].Freq = (decimal)706.625;
            udtTmp[71].Ch = "5B, 89";
            udtTmp[71].Freq = (decimal)706.75;
            udtTmp[72].Ch = "7E";
            udtTmp[72].Freq = (decimal)706.875;
            udtTmp[73].Ch = "2C, 98";
            udtTmp[73].Freq = (decimal)707.125;
            udtTmp[74].Ch = "5C";
            udtTmp[74].Freq = (decimal)707.25;
            udtTmp[75].Ch = "09";
            udtTmp[75].Freq = (decimal)707.375;
            udtTmp[76].Ch = "1C";
            udtTmp[76].Freq = (decimal)707.5;
            udtTmp[77].Ch = "2D, 7F, 88";
            udtTmp[77].Freq = (decimal)707.625;
            udtTmp[78].Ch = "87";
            udtTmp[78].Freq = (decimal)708.125;
            udtTmp[79].Ch = "97";
            udtTmp[79].Freq = (decimal)708.25;
            udtTmp[80].Ch = "08, 2E, 3C";
            udtTmp[80].Freq = (decimal)708.375;
            udtTmp[81].Ch = "1D";
            udtTmp[81].Freq = (decimal)708.5;
            udtTmp[82].Ch = "5D";
            udtTmp[82].Freq = (decimal)708.75;
            udtTmp[83].Ch = "07, 1E, 4A";
            udtTmp[83].Freq = (decimal)709;
            udtTmp[84].Ch = "3D";
            udtTmp[84].Freq = (decimal)709.375;
            udtTmp[85].Ch = "4B, 5E";
            udtTmp[85].Freq = (decimal)709.5;
            udtTmp[86].Ch = "70";
            udtTmp[86].Freq = (decimal)709.625;
            udtTmp[87].Ch = "1F";
            udtTmp[87].Freq = (decimal)709.75;
            udtTmp[88].Ch = "06, 3E";
            udtTmp[88].Freq = (decimal)709.875;
            udtTmp[89].Ch = "6C";
            udtTmp[89].Freq = (decimal)710.125;
            udtTmp[90].Ch = "4C, 86";
            udtTmp[90].Freq = (decimal)710.25;
            udtTmp[91].Ch = "96";
            udtTmp[91].Freq = (decimal)710.375;
            udtTmp[92].Ch = "6D";
            udtTmp[92].Freq = (decimal)710.625;
            udtTmp[93].Ch = "3F";
            udtTmp[93].Freq = (decimal)710.75;
            udtTmp[94].Ch = "2F, 95";
            udtTmp[94].Freq = (decimal)710.875;
            udtTmp[95].Ch = "05";
            udtTmp[95].Freq = (decimal)711.125;
            udtTmp[96].Ch = "4D, 5F";
            udtTmp[96].Freq = (decimal)711.25;
            udtTmp[97].Ch = "6E";
            udtTmp[97].Freq = (decimal)711.5;
            udtTmp[98].Ch = "04, 4E";
            udtTmp[98].Freq = (decimal)711.875;
            udtTmp[99].Ch = "85, 94";
            udtTmp[99].Freq = (decimal)712;
            udtTmp[100].Ch = "6F";
            udtTmp[100].Freq = (decimal)712.125;
            udtTmp[101].Ch = "4F, 93";
            udtTmp[101].Freq = (decimal)712.75;
            udtTmp[102].Ch = "84";
            udtTmp[102].Freq = (decimal)713.125;
            udtTmp[103].Ch = "03";
            udtTmp[103].Freq = (decimal)713.625;
            udtTmp[104].Ch = "83";
            udtTmp[104].Freq = (decimal)714;
            udtTmp[105].Ch = "02";
            udtTmp[105].Freq = (decimal)714.125;
            udtTmp[106].Ch = "92";
            udtTmp[106].Freq = (decimal)714.25;
            udtTmp[107].Ch = "82";
            udtTmp[107].Freq = (decimal)714.625;
            udtTmp[108].Ch = "50";
            udtTmp[108].Freq = (decimal)715;
            udtTmp[109].Ch = "01, 20";
            udtTmp[109].Freq = (decimal)715.125;
            udtTmp[110].Ch = "10, 91";
            udtTmp[110].Freq = (decimal)715.5;
            udtTmp[111].Ch = "30, 40, 81";
            udtTmp[111].Freq = (decimal)715.625;
            // The final entry lands on UpperRangeLimit (715.875).
            udtTmp[112].Ch = "60";
            udtTmp[112].Freq = (decimal)715.875;
            // The array goes to LoadPresets and the system is then registered, in the same order
            // as the UA method.
            _with2.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with2);
            _with2 = null;
        } // Shure_UC_UB


        /// <summary>
        ///     Creates a Shure UHF-band UA-range system preset model &amp; adds it to 
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_UA()
        {
            // One counter is shared by both loops; each loop resets it to 1 before use.
            int i = 0;
            var _with3 = new clsSystem();
            _with3.LowerRangeLimit = (decimal)782.125;
            _with3.UpperRangeLimit = (decimal)805.875;
            _with3.Make = "Shure";
            _with3.Model = "UHF";
            _with3.Range = "UA";
            // FreqStep must be set before the loops, because they read the grid spacing back from
            // the object rather than from a literal.
            _with3.FreqStep = (decimal)0.125;
            _with3.ModelID = new System.Guid("{5AD2081E-7A39-466e-9675-2BD360AFFE55}");
            _with3.IsPrebuilt = true;
            _with3.IsBasicEdition = true;

            // 191 entries (95 + 96) plus the unwritten index 0 give length 192.
            udtPresets[] udtTmp = new udtPresets[192];
            // The first bank fills indices 1 to 95 with labels A1/1 to A1/95.
            for (i = 1; i <= 95; i++)
            {
                udtTmp[i].Ch = string.Format("A1/{0}", i);
                // Index i sits i - 1 steps above the start: i = 1 gives 782.125 and i = 95 gives
                // 782.125 + 94 × 0.125 = 793.875.
                udtTmp[i].Freq = (decimal)782.125 + (i - 1) * _with3.FreqStep;
            }
            // The second bank fills indices 96 to 191, and its labels restart at A2/1.
            for (i = 1; i <= 96; i++)
            {
                // Adding 95 places this bank directly after the first one in the array.
                udtTmp[i + 95].Ch = string.Format("A2/{0}", i);
                // 94 + i keeps the grid unbroken across the banks: i = 1 gives 782.125 + 95 ×
                // 0.125 = 794.0, one step above A1/95, and i = 96 gives 782.125 + 190 × 0.125 =
                // 805.875, which is UpperRangeLimit. Any index k therefore holds 782.125 + (k − 1)
                // × 0.125.
                udtTmp[i + 95].Freq = (decimal)782.125 + (94 + i) * _with3.FreqStep;
            }
            // The computed grid is loaded and then registered, as in the table-driven methods.
            _with3.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with3);
            _with3 = null;
        } // Shure_UA


        /// <summary>
        ///     Creates a Shure UHF-band UB-range system preset model and adds it
        ///     to the <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_UB()
        {
            // One counter is shared by both loops, as in Shure_UA.
            int i = 0;
            var _with4 = new clsSystem();
            _with4.LowerRangeLimit = (decimal)692.125;
            // The upper limit is 716, not 715.875 as in the UC UB model, because this grid's
            // second bank runs one step further.
            _with4.UpperRangeLimit = (decimal)716;
            _with4.Make = "Shure";
            _with4.Model = "UHF";
            _with4.Range = "UB";
            // FreqStep is assigned before the loops, which read it back from the object.
            _with4.FreqStep = (decimal)0.125;
            _with4.ModelID = new System.Guid("{41BD904E-3AE3-411d-98C4-571F2369BA8B}");
            _with4.IsPrebuilt = true;
            _with4.IsBasicEdition = true;

            // 192 entries (95 + 97) plus the unwritten index 0 give length 193.
            udtPresets[] udtTmp = new udtPresets[193];
            // The first bank matches Shure_UA's layout: indices 1 to 95, from 692.125 up to
            // 692.125 + 94 × 0.125 = 703.875.
            for (i = 1; i <= 95; i++)
            {
                udtTmp[i].Ch = string.Format("A1/{0}", i);
                udtTmp[i].Freq = (decimal)692.125 + (i - 1) * _with4.FreqStep;
            }
            // Running to 97 instead of 96 adds one more grid point than Shure_UA, filling indices
            // 96 to 192.
            for (i = 1; i <= 97; i++)
            {
                udtTmp[i + 95].Ch = string.Format("A2/{0}", i);
                // i = 1 gives 692.125 + 95 × 0.125 = 704.0, and i = 97 gives 692.125 + 191 × 0.125
                // = 716.0, which equals UpperRangeLimit.
                udtTmp[i + 95].Freq = (decimal)692.125 + (94 + i) * _with4.FreqStep;
            }
            // The grid is loaded and the system registered, in the same order as the other
            // methods.
            _with4.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with4);
            _with4 = null;
        } // Shure_UB


        /// <summary>
        ///     Creates a Shure UHF-band J4-range system preset model &amp; adds it to 
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_J4()
        {
            // i counts channels within a bank, y and z number the A and B banks, and x is the
            // running array index shared by both groups.
            int i = 0;
            // x starts at 0 and is incremented before each write, so the first entry lands at
            // index 1 and index 0 stays unwritten.
            int x = 0;
            int y = 0;
            int z = 0;
            var _with5 = new clsSystem();
            _with5.LowerRangeLimit = (decimal)554;
            _with5.UpperRangeLimit = (decimal)584;
            _with5.Make = "Shure";
            _with5.Model = "UHF";
            _with5.Range = "J4";
            // The grid spacing is 0.025; both it and LowerRangeLimit are read back from the object
            // inside the loops, so they must be set before them.
            _with5.FreqStep = (decimal)0.025;
            _with5.ModelID = new System.Guid("{200FD5C8-8FBC-468c-9B88-EBA424F9AF6A}");
            _with5.IsPrebuilt = true;
            _with5.IsBasicEdition = true;

            // 1201 entries plus the unwritten index 0 give length 1202.
            udtPresets[] udtTmp = new udtPresets[1202];
            // The A group has 9 banks of 99 channels each, 891 entries at indices 1 to 891,
            // labelled A1/1 up to A9/99.
            for (y = 1; y <= 9; y++)
            {
                for (i = 1; i <= 99; i++)
                {
                    x += 1;
                    udtTmp[x].Ch = string.Format("A{0}/{1}", y, i);
                    // The frequency comes from x, not from i, so the grid continues across bank
                    // boundaries: A1/99 at x = 99 is 554 + 98 × 0.025 = 556.45, and A2/1 at x =
                    // 100 is 556.475.
                    udtTmp[x].Freq = _with5.LowerRangeLimit + (x - 1) * _with5.FreqStep;
                }
            }
            // The B group carries on from x = 892, so B1/1 is 554 + 891 × 0.025 = 576.275, right
            // after A9/99.
            for (z = 1; z <= 4; z++)
            {
                for (i = 1; i <= 99; i++)
                {
                    // At B4/14, setting i to 99 lets the loop increment take it to 100 and end the
                    // inner loop, so B4 holds only 13 channels. Since z = 4 is the last bank, the
                    // total is 891 + 3 × 99 + 13 = 1201.
                    if ((z == 4 && i == 14))
                    {
                        i = 99;
                    }
                    else
                    {
                        x += 1;
                        udtTmp[x].Ch = string.Format("B{0}/{1}", z, i);
                        // The final entry, B4/13 at x = 1201, is 554 + 1200 × 0.025 = 584, exactly
                        // UpperRangeLimit.
                        udtTmp[x].Freq = _with5.LowerRangeLimit + (x - 1) * _with5.FreqStep;
                    }
                }
            }
            // All 1201 grid entries go to LoadPresets before the system is registered.
            _with5.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with5);
            _with5 = null;
        } // Shure_J4


        /// <summary>
        ///     Creates a Shure UHF-band M4-range system preset model &amp; adds it to 
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_M4()
        {
            // The counters have the same roles as in Shure_J4: bank channel, A bank, B bank and
            // running index x.
            int i = 0;
            int x = 0;
            int y = 0;
            int z = 0;
            var _with6 = new clsSystem();
            // This is the same 30-unit span and layout as J4, moved up to 662–692.
            _with6.LowerRangeLimit = (decimal)662;
            _with6.UpperRangeLimit = (decimal)692;
            _with6.Make = "Shure";
            _with6.Model = "UHF";
            _with6.Range = "M4";
            _with6.FreqStep = (decimal)0.025;
            _with6.ModelID = new System.Guid("{AEEB28FE-B669-4737-9B01-B2A9C096B0A4}");
            _with6.IsPrebuilt = true;
            _with6.IsBasicEdition = true;

            // 1201 entries plus the unwritten index 0, the same count as J4.
            udtPresets[] udtTmp = new udtPresets[1202];
            // Nine A banks of 99 entries fill indices 1 to 891.
            for (y = 1; y <= 9; y++)
            {
                for (i = 1; i <= 99; i++)
                {
                    x += 1;
                    udtTmp[x].Ch = string.Format("A{0}/{1}", y, i);
                    // Because x runs through all banks, A9/99 at x = 891 is 662 + 890 × 0.025 =
                    // 684.25.
                    udtTmp[x].Freq = _with6.LowerRangeLimit + (x - 1) * _with6.FreqStep;
                }
            }
            // The B banks continue from x = 892, so B1/1 is 662 + 891 × 0.025 = 684.275.
            for (z = 1; z <= 4; z++)
            {
                for (i = 1; i <= 99; i++)
                {
                    // As in J4, B4/14 ends the last bank early, leaving B4/1 to B4/13.
                    if ((z == 4 && i == 14))
                    {
                        i = 99;
                    }
                    else
                    {
                        x += 1;
                        udtTmp[x].Ch = string.Format("B{0}/{1}", z, i);
                        // The last entry, at x = 1201, is 662 + 1200 × 0.025 = 692, equal to
                        // UpperRangeLimit.
                        udtTmp[x].Freq = _with6.LowerRangeLimit + (x - 1) * _with6.FreqStep;
                    }
                }
            }
            // The grid is loaded and then registered, in the same order as the other methods.
            _with6.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with6);
            _with6 = null;
        } // Shure_M4


        /// <summary>
        ///     Creates a Shure UHF-R Series J5-range system preset model &amp; adds it to
        ///     <see cref="Program.PresetModels"/> collection.
        /// </summary>
        private static void Shure_UR_J5()
        {
            // bdStart starts as the lower limit but is raised partway through the loop, so it acts
            // as a moving base for the frequencies.
            decimal bdStart;
            int i;
            var _with7 = new clsSystem();
            bdStart = (decimal)578;
            _with7.LowerRangeLimit = bdStart;
            _with7.UpperRangeLimit = (decimal)638;
            // The spacing is set here, but the loop below uses its own 0.025 literal rather than
            // reading FreqStep back.
            _with7.FreqStep = (decimal)0.025;
            _with7.Make = "Shure";
            _with7.Model = "UHF-R";
            _with7.Range = "J5";
            _with7.ModelID = new System.Guid("{30BA10CF-0D59-4a70-AA48-4059AD14C2D5}");
            _with7.IsPrebuilt = true;
            _with7.IsBasicEdition = true;

            // Length works out to (638 − 578 − 6.2) / 0.025 + 1 = 53.8 / 0.025 + 1 = 2153, so
            // there are 2152 entries at indices 1 to 2152. The quotient is a whole number, so the
            // conversion does not need to round. Subtracting 6.2 shrinks the count by the 248
            // steps that the jump below covers.
            udtPresets[] udtTmp = new udtPresets[Convert.ToInt32((_with7.UpperRangeLimit - bdStart
                                                                - (decimal)6.2) / (decimal).025) + 1];
            // GetUpperBound(0) is 2152, so the loop fills every index except 0.
            for (i = 1; i <= udtTmp.GetUpperBound(0); i++)
            {
                // Only Freq is written for this model; Ch keeps its default value. Index i lies i
                // − 1 steps above the current bdStart.
                udtTmp[i].Freq = bdStart + ((i - 1) * (decimal).025);
                // At i = 1196 the value is 578 + 1195 × 0.025 = 607.875. Decimal arithmetic keeps
                // these sums exact, so the equality test matches at exactly that point.
                if ((udtTmp[i].Freq == (decimal)607.8750))
                {
                    // Raising the base to 584.225 makes i = 1197 come out as 584.225 + 1196 ×
                    // 0.025 = 614.125, so 607.9 through 614.1 (249 grid points) are left out.
                    // Later values stay above 614, so the test never matches again. The last
                    // entry, i = 2152, is 584.225 + 2151 × 0.025 = 638.0, which is
                    // UpperRangeLimit.
                    bdStart = bdStart + (decimal)6.225;
                }
            }
            // The 2152 computed frequencies are loaded before the system is registered, as in
            // every other method.
            _with7.LoadPresets(udtTmp);
            Program.PresetModels.add(ref _with7);
            _with7 = null;
        } // Shure_UR_J5

    }
}
