/*
 * Registers the built-in AKG, Audio Technica, Audix and Sony wireless presets into
 * Program.PresetModels. Most ranges go through Create_Linear_Model, which gets make, model and
 * range name, lower and upper limits in MHz, a frequency step, four spacing values, a true or
 * false flag and a GUID. Ranges whose channels cannot be produced by one even step are built by
 * hand. Each of these fills a clsSystem, fills a udtPresets array from slot 1 upward, passes that
 * array to LoadPresets, and then hands the system to Program.PresetModels.add by ref. Calls run in
 * the order written, and that order is the order in which presets are registered.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        /// Every AKG call passes false as the flag before the GUID. That is the same value
        /// AKG_DMS700_548_698 writes to IsBasicEdition for the one AKG range it builds by hand.
        /// </summary>
        private static void Create_AKG_Models()
        {
            //Main Edition
            //500-530
            Create_Linear_Model("AKG", "IVM4 IEM", "500-530 MHz", Convert.ToDecimal(500.1), Convert.ToDecimal(529.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, false, 
                "{EA11D39B-0E92-40ef-B2E6-F3561D3C4880}");
            //570-600
            Create_Linear_Model("AKG", "IVM4 IEM", "570-600 MHz", Convert.ToDecimal(570.1), Convert.ToDecimal(599.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, false, 
                "{B6EED72E-4235-4b10-A2C1-56F1CD099161}");
            //790-820
            Create_Linear_Model("AKG", "IVM4 IEM", "790-820 MHz", Convert.ToDecimal(790.1), Convert.ToDecimal(819.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, false,
                "{E671597A-86A8-41cc-AA6F-D647E199FA1E}");
            //835-865
            Create_Linear_Model("AKG", "IVM4 IEM", "835-865 MHz", Convert.ToDecimal(835.1), Convert.ToDecimal(864.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, false,
                "{30945600-548A-437f-9FAA-ECD986EF96AD}");

            // WMS450 passes four non-zero spacing values after the 0.025 step: 0.299, 0.149, 0.099
            // and 0.049. The IVM4 IEM ranges above pass 0.399 followed by three zeros.
            Create_Linear_Model("AKG", "WMS450", "Band 1", Convert.ToDecimal(650.1), Convert.ToDecimal(680),
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{25F96FD9-4844-4488-8209-7079BE1816C0}");
            // Band 2 starts at 680, the value Band 1 ends on, so the two presets share one edge
            // frequency.
            Create_Linear_Model("AKG", "WMS450", "Band 2", Convert.ToDecimal(680), Convert.ToDecimal(710), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{D2E01582-E362-45D5-9042-EDEB282BE245}");
            Create_Linear_Model("AKG", "WMS450", "Band 3", Convert.ToDecimal(720), Convert.ToDecimal(750), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{94E38044-62B8-4BD2-9B9D-F990DBBEBD2F}");
            Create_Linear_Model("AKG", "WMS450", "Band 5-A", Convert.ToDecimal(790), Convert.ToDecimal(819.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{9439FBC8-C5A4-46D1-B1C7-8AEE07325F6B}");
            // Band 5-C, from 800.2 to 819.8, lies wholly inside Band 5-A, from 790 to 819.9. They
            // are still two separate presets with their own GUIDs.
            Create_Linear_Model("AKG", "WMS450", "Band 5-C", Convert.ToDecimal(800.2), Convert.ToDecimal(819.8), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{8FEFA0AD-AABA-49A1-BFE4-25C308587F3C}");
            Create_Linear_Model("AKG", "WMS450", "Band 6", Convert.ToDecimal(835.1), Convert.ToDecimal(861.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{4266A3E8-B08B-4DBA-87D7-F835C0CA98DA}");
            // Bands 7 and 8 sit below Band 1 in frequency but are registered after Band 6, because
            // registration follows the order of the calls and not the frequency.
            Create_Linear_Model("AKG", "WMS450", "Band 7", Convert.ToDecimal(500.2), Convert.ToDecimal(530.5), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{FFEDF7A0-C383-4594-898B-E028277865FC}");
            Create_Linear_Model("AKG", "WMS450", "Band 8", Convert.ToDecimal(570.2), Convert.ToDecimal(600.5), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.149), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(0.049), false, "{F3F23DEA-2AE1-475F-A050-FB2153078E94}");

            // WMS4000 passes zero for all four spacing values. A 30 MHz range such as 650 to 680
            // is 1200 steps of 0.025.
            Create_Linear_Model("AKG", "WMS4000", "650-680 MHz", Convert.ToDecimal(650), Convert.ToDecimal(680), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{234DC309-1525-4baa-8051-28D7949F5B83}");
            Create_Linear_Model("AKG", "WMS4000", "680-710 MHz", Convert.ToDecimal(680), Convert.ToDecimal(710), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{19BCA33B-D891-4565-9FF1-31A2D2786379}");
            Create_Linear_Model("AKG", "WMS4000", "720-750 MHz", Convert.ToDecimal(720), Convert.ToDecimal(750), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{962BF03E-B1B3-43ea-BD74-6FD0A585FCB7}");
            Create_Linear_Model("AKG", "WMS4000", "760-790 MHz", Convert.ToDecimal(760), Convert.ToDecimal(790), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{E397EF1C-F623-4665-8BAF-17F7E67FD78C}");
            Create_Linear_Model("AKG", "WMS4000", "790-820 MHz", Convert.ToDecimal(790), Convert.ToDecimal(820), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{FE97E724-DE1A-49fe-9F1E-CE447808BAEF}");
            Create_Linear_Model("AKG", "WMS4000", "835-863 MHz", Convert.ToDecimal(835), Convert.ToDecimal(863), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, false, "{6FBD8FA5-1027-4fd5-BA8D-55328F051658}");

            // WMS4500 uses the same first spacing value as WMS450 (0.299). Its next two are 0.099
            // and 0.049 instead of 0.149 and 0.099, and its last is -1 instead of 0.049.
            Create_Linear_Model("AKG", "WMS4500", "Band 1", Convert.ToDecimal(650.1), Convert.ToDecimal(680), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{9FBDBD33-2186-4ECD-B370-DBAF72B92180}");
            Create_Linear_Model("AKG", "WMS4500", "Band 2", Convert.ToDecimal(680), Convert.ToDecimal(710), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{6BFB52B8-7933-4433-8125-BB0A2CB1A1E4}");
            Create_Linear_Model("AKG", "WMS4500", "Band 3", Convert.ToDecimal(720), Convert.ToDecimal(750), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{B74B318F-9260-4A5C-8A9F-96070941C3A0}");
            Create_Linear_Model("AKG", "WMS4500", "Band 4", Convert.ToDecimal(760), Convert.ToDecimal(790), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{69B0B616-EBCB-453C-98C5-302A3472AD7F}");
            Create_Linear_Model("AKG", "WMS4500", "Band 5-A", Convert.ToDecimal(790), Convert.ToDecimal(819.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{E26FCF14-DF70-4179-9370-22DF0324C979}");
            Create_Linear_Model("AKG", "WMS4500", "Band 5-C", Convert.ToDecimal(800.2), Convert.ToDecimal(819.8), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{8736D0A7-70E8-4AFD-927D-552033F18882}");
            Create_Linear_Model("AKG", "WMS4500", "Band 6", Convert.ToDecimal(835.1), Convert.ToDecimal(861.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{FE4A00D3-46C1-4490-A3C5-E778C34354BA}");
            // WMS4500 Bands 7 and 8 start at 500.1 and 570.1. The WMS450 bands of the same names
            // start at 500.2 and 570.2; the upper limits are the same.
            Create_Linear_Model("AKG", "WMS4500", "Band 7", Convert.ToDecimal(500.1), Convert.ToDecimal(530.5), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{7E7B2E1C-F9D0-45DE-844F-39DE2C4DD099}");
            Create_Linear_Model("AKG", "WMS4500", "Band 8", Convert.ToDecimal(570.1), Convert.ToDecimal(600.5), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.099), Convert.ToDecimal(0.049), 
                Convert.ToDecimal(-1), false, "{23C30A6F-EF89-4786-917A-7CB783F1203D}");

            /*
            * ** Main Edition **
            * DMS700 - 548-698
            */
            AKG_DMS700_548_698();

            // Band 2 runs as one even-stepped range from 710.1 to 861.9, above Band 1's 697.9
            // limit. It has no gap to skip, so it goes through Create_Linear_Model.
            Create_Linear_Model("AKG", "DMS700", "Band 2", Convert.ToDecimal(710.1), Convert.ToDecimal(861.9), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.299), Convert.ToDecimal(0.199), Convert.ToDecimal(0.099), 
                Convert.ToDecimal(-1), false, "{ED5F1335-04B3-4bfa-A666-FF8E2AB19038}");
        }
        /// <summary>
        /// The finished list holds two runs in one array: 548.1 to 607.9 (2393 channels in slots 1
        /// to 2393) and 614.1 to 697.9 (3353 channels in slots 2394 to 5746).
        /// </summary>
        private static void AKG_DMS700_548_698()
        {
            int i = 0;
            // Convert.ToDecimal on a double rounds to 15 significant digits, so 548.1 becomes
            // exactly 548.1. The decimal sums below therefore land on exact 0.025 multiples, with
            // no binary rounding error.
            decimal CurrentFreq = Convert.ToDecimal(548.1);
            // OldFreq starts at 0, so the gap test cannot fire on the first pass. After that it
            // always holds the frequency written on the pass before.
            decimal OldFreq = 0;
            // Slot 0 stays unset and the loop fills 1 to GetUpperBound(0), so the length is the
            // point count plus one. (697.9 - 548.1) / 0.025 = 5992 steps, or 5993 points; taking
            // away the 247 points in the gap gives 5746, plus slot 0 = 5747.
            udtPresets[] udtPresets = new udtPresets[Convert.ToInt32((Convert.ToDecimal(697.9) - CurrentFreq) / Convert.ToDecimal(0.025) - Convert.ToDecimal(240) - Convert.ToDecimal(6)) + 1];

            // Band 1 is built by hand rather than through Create_Linear_Model because its channel
            // list has a hole in it, which a plain low-to-high step cannot express.
            clsSystem cSys = new clsSystem();
            // CurrentFreq is still 548.1 here, so the lower limit and the first generated channel
            // always match. Change them together.
            cSys.LowerRangeLimit = CurrentFreq;
            // The array length above passes through Convert.ToInt32, which rounds to the nearest
            // integer rather than truncating. If this limit changed to a value that is not a whole
            // number of 0.025 steps from 548.1, the count would shift without any error.
            cSys.UpperRangeLimit = Convert.ToDecimal(697.9);
            // These four values are the same 0.299, 0.199, 0.099 and -1 that the DMS700 Band 2
            // call passes after its step.
            cSys.Bandwidth = Convert.ToDecimal(0.299);
            cSys.IM3 = Convert.ToDecimal(0.199);
            cSys.IM3tx3 = Convert.ToDecimal(0.099);
            // -1 here matches the IM5 value passed for the other DMS700 band and the WMS4500
            // bands, rather than the 0 used by models with no spacing limits.
            cSys.IM5 = Convert.ToDecimal(-1);
            cSys.Make = "AKG";
            cSys.Model = "DMS700";
            cSys.Range = "Band 1";
            cSys.FreqStep = Convert.ToDecimal(0.025);
            cSys.ModelID = new Guid("{03208E0F-FC60-4135-9A1C-8D4BFDB668BC}");
            cSys.IsBasicEdition = false;
            // IsPrebuilt is set true in every hand-built preset in this file: here, AT_700, both
            // 2000 lists and UWP 30-33.
            cSys.IsPrebuilt = true;

            // The count relies on the array length above. Changing the start, end, step or gap
            // without recomputing that length leaves channels missing or the last one off the
            // 697.9 limit.
            for (i = 1; i <= udtPresets.GetUpperBound(0);i++ )
            {
                // The test reads the frequency written in the previous pass. The first value above
                // 607.899 is 607.9, at i = 2393. On the next pass the base jumps to 554.275, so i
                // = 2394 gives 554.275 + 2393 * 0.025 = 614.1. This skips 607.925 to 614.075 (247
                // points). Once jumped, OldFreq stays above the threshold, so the same base is set
                // again on every later pass with no further effect.
                if (OldFreq > Convert.ToDecimal(607.899))
                    CurrentFreq = Convert.ToDecimal(554.275);
                // The last pass, i = 5746, gives 554.275 + 5745 * 0.025 = 697.9, the upper range
                // limit.
                OldFreq = CurrentFreq + (i - 1) * Convert.ToDecimal(0.025);
                // Only Freq is written, and Ch is never assigned in this list. AT_700, the two
                // 2000 lists and UWP 30-33 give every entry a label instead.
                udtPresets[i].Freq = OldFreq;
            }
            // The preset list is loaded before the system is added to Program.PresetModels.
            cSys.LoadPresets(udtPresets);
            // add takes the system by ref. The local is dropped straight after, so each preset
            // model gets a fresh clsSystem.
            Program.PresetModels.add(ref cSys);
            cSys = null;
            return;
        }

        /// <summary>
        /// Every Audio Technica call passes true as the flag before the GUID. That matches the
        /// IsBasicEdition = true set by the three hand-built Audio Technica lists.
        /// </summary>
        private static void Create_AT_Models()
        {
            // AT_700, AT_2000_D and AT_2000_I build fixed channel lists by hand. The call order
            // here only sets the order the models are added in.
            AT_700();
            // Range C spans 541.5 to 566.375, which is 24.875 MHz or 995 steps of 0.025. The 3000
            // and 4000/5000 C ranges below repeat exactly these limits and this step, each under
            // its own GUID.
            Create_Linear_Model("Audio Technica", "1800", "C", Convert.ToDecimal(541.5), Convert.ToDecimal(566.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{546F531D-2B60-42C6-982E-0CD69316EB5A}");
            // Range D, from 655.5 to 680.375, is likewise repeated unchanged by the 3000 and
            // 4000/5000 D ranges.
            Create_Linear_Model("Audio Technica", "1800", "D", Convert.ToDecimal(655.5), Convert.ToDecimal(680.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{18E6C8E6-88CA-4566-AE0F-6D61DE3B243E}");
            AT_2000_D();
            AT_2000_I();
            Create_Linear_Model("Audio Technica", "3000", "C", Convert.ToDecimal(541.5), Convert.ToDecimal(566.375), Convert.ToDecimal(0.025), 
                0, 0, 0, 0, true, "{99E24515-BBC0-4312-9457-5F802D8935A2}");
            Create_Linear_Model("Audio Technica", "3000", "D", Convert.ToDecimal(655.5), Convert.ToDecimal(680.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{2373018A-628E-42fa-ACBE-54AABD0763A0}");
            // The 3000 ranges differ in length. C, D and G each span 24.875 MHz, while E (795.5 to
            // 820) is 980 steps of 0.025 and F (840.125 to 864.9) is 991.
            Create_Linear_Model("Audio Technica", "3000", "E", Convert.ToDecimal(795.5), Convert.ToDecimal(820), Convert.ToDecimal(0.025), 
                0, 0, 0, 0, true, "{5712A2F7-8CF9-474C-8CAB-DF60A538B545}");
            Create_Linear_Model("Audio Technica", "3000", "F", Convert.ToDecimal(840.125), Convert.ToDecimal(864.9), Convert.ToDecimal(0.025), 
                0, 0, 0, 0, true, "{5D77AE60-F2B7-49E8-BFDC-BAC334DFE511}");
            Create_Linear_Model("Audio Technica", "3000", "G", Convert.ToDecimal(721.5), Convert.ToDecimal(746.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{212CF342-B35F-465C-8D5B-AC39615D61E3}");
            Create_Linear_Model("Audio Technica", "3000", "I", Convert.ToDecimal(480), Convert.ToDecimal(507), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{61AE27F8-64EE-4479-9F7B-3ED84FD61420}");
            Create_Linear_Model("Audio Technica", "3000", "U", Convert.ToDecimal(606), Convert.ToDecimal(631), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{9053F096-743C-4AEE-A68C-EB1F0F8B0AC1}");
            Create_Linear_Model("Audio Technica", "4000/5000", "C", Convert.ToDecimal(541.5), Convert.ToDecimal(566.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{BBD32F04-23BA-4960-B958-0087D25F745A}");
            Create_Linear_Model("Audio Technica", "4000/5000", "D", Convert.ToDecimal(655.5), Convert.ToDecimal(680.375), 
                Convert.ToDecimal(0.025), 0, 0, 0, 0, true, "{FF277824-F1EB-4780-8F01-1D161F9D27C1}");

            // This band steps 0.125 MHz, and 944-952 below steps 0.05, unlike the 0.025 used by
            // the other Audio Technica ranges.
            Create_Linear_Model("Audio Technica", "7000", "728-740C", Convert.ToDecimal(728.125), Convert.ToDecimal(740.5), 
                Convert.ToDecimal(0.125), 0, 0, 0, 0, true, "{C3C9C8A4-C6E5-4139-B61A-3135C9E10736}");
            // Eight MHz at 0.05 is 160 steps. The 728-740C range above covers 12.375 MHz, or 99
            // steps of 0.125.
            Create_Linear_Model("Audio Technica", "7000", "944-952", Convert.ToDecimal(944), Convert.ToDecimal(952), 
                Convert.ToDecimal(0.05), 0, 0, 0, 0, true, "{6EFB9397-A630-4bf5-B686-8A9E8628AFC6}");

            // The M3 and M2 IEM ranges are the only Audio Technica calls with a non-zero first
            // spacing value. Their 0.399 equals the value used by AKG's IVM4 IEM.
            Create_Linear_Model("Audio Technica", "M3 IEM", "L", Convert.ToDecimal(575), Convert.ToDecimal(608), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{57FEE4F3-A680-46aa-9A18-7C76C97BBEA7}");
            Create_Linear_Model("Audio Technica", "M3 IEM", "M", Convert.ToDecimal(614), Convert.ToDecimal(647), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{9077A629-8D51-4374-BD1A-5BDC0CF5DC35}");
            Create_Linear_Model("Audio Technica", "M3 IEM", "E", Convert.ToDecimal(790), Convert.ToDecimal(822), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{5D4F7943-D16B-477a-B20D-0961225D29CB}");
            Create_Linear_Model("Audio Technica", "M3 IEM", "F", Convert.ToDecimal(832), Convert.ToDecimal(865), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{F1C10BF1-090D-4975-AE38-5886262ECFCA}");

            // M2 IEM L and M copy the M3 IEM L and M limits, step and spacing exactly. Only their
            // GUIDs differ.
            Create_Linear_Model("Audio Technica", "M2 IEM", "L", Convert.ToDecimal(575), Convert.ToDecimal(608), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{4AB2A402-2742-419C-9860-4E048256B146}");
            Create_Linear_Model("Audio Technica", "M2 IEM", "M", Convert.ToDecimal(614), Convert.ToDecimal(647), 
                Convert.ToDecimal(0.025), Convert.ToDecimal(0.399), 0, 0, 0, true, "{9D047CD2-B4E8-435B-B687-6E161B234AD1}");
        }
        /// <summary>
        /// This is a fixed eight-channel list rather than a stepped range. The range limits equal
        /// the first and last channel frequencies.
        /// </summary>
        private static void AT_700()
        {
            // This method never sets Bandwidth, IM3, IM3tx3 or IM5, and neither do the two 2000
            // lists or UWP 30-33. These presets keep whatever values a new clsSystem holds.
            clsSystem cSys = new clsSystem();

            // Nine slots for eight channels, because slot 0 is left unset and channels start at 1.
            udtPresets[] udtPresets = new udtPresets[9];
            // FreqStep generates nothing in this method because the frequencies are written out.
            // Still, every one lies on the 0.025 grid from 542.125; for example, 561.25 is 765
            // steps above it.
            cSys.LowerRangeLimit = Convert.ToDecimal(542.125);
            cSys.UpperRangeLimit = Convert.ToDecimal(561.25);
            cSys.FreqStep = Convert.ToDecimal(0.025);
            cSys.Make = "Audio Technica";
            cSys.Model = "700 (Pro Series 5)";
            cSys.Range = "542-561";
            cSys.ModelID = new Guid("{924215F9-5D89-4010-97A8-9B95BDD3622F}");
            cSys.IsPrebuilt = true;
            // IsBasicEdition is set true here, like the two 2000 lists below.
            cSys.IsBasicEdition = true;

            // Labels are plain numbers stored as strings, and frequency rises with the label. The
            // gaps are uneven, from 0.5 MHz (551.5 to 552) up to 5.875 MHz (552 to 557.875).
            udtPresets[1].Ch = "1"; udtPresets[1].Freq = Convert.ToDecimal(542.125);
            udtPresets[2].Ch = "2"; udtPresets[2].Freq = Convert.ToDecimal(545.75);
            udtPresets[3].Ch = "3"; udtPresets[3].Freq = Convert.ToDecimal(551.5);
            udtPresets[4].Ch = "4"; udtPresets[4].Freq = Convert.ToDecimal(552);
            udtPresets[5].Ch = "5"; udtPresets[5].Freq = Convert.ToDecimal(557.875);
            udtPresets[6].Ch = "6"; udtPresets[6].Freq = Convert.ToDecimal(559.375);
            udtPresets[7].Ch = "7"; udtPresets[7].Freq = Convert.ToDecimal(560.5);
            udtPresets[8].Ch = "8"; udtPresets[8].Freq = Convert.ToDecimal(561.25);
            // LoadPresets receives the whole array, including the unset slot 0.
            cSys.LoadPresets(udtPresets);
            Program.PresetModels.add(ref cSys);
            cSys = null;
        }
        /// <summary>
        /// Has the same shape as AT_700 but with ten channels. LowerRangeLimit and UpperRangeLimit
        /// again equal the frequencies of the first and last channels.
        /// </summary>
        private static void AT_2000_D()
        {
            //Basic Edition
            clsSystem cSys = new clsSystem();
            
            // Eleven slots for ten channels; slot 0 is left unset.
            udtPresets[] udtPresets = new udtPresets[11];
            cSys.LowerRangeLimit = Convert.ToDecimal(656.125);
            cSys.UpperRangeLimit = Convert.ToDecimal(678.5);
            cSys.FreqStep = Convert.ToDecimal(0.025);
            cSys.Make = "Audio Technica";
            cSys.Model = "2000";
            cSys.Range = "D";
            cSys.ModelID = new Guid("{F576CFE8-18ED-40C7-8290-4CB1B78CE234}");
            cSys.IsPrebuilt = true;
            cSys.IsBasicEdition = true;

            // Channels 9 and 10 are only 0.375 MHz apart (678.125 and 678.5), and channels 2 and 3
            // are 0.625 MHz apart (659.375 and 660).
            udtPresets[1].Ch = "1"; udtPresets[1].Freq = Convert.ToDecimal(656.125);
            udtPresets[2].Ch = "2"; udtPresets[2].Freq = Convert.ToDecimal(659.375);
            udtPresets[3].Ch = "3"; udtPresets[3].Freq = Convert.ToDecimal(660);
            udtPresets[4].Ch = "4"; udtPresets[4].Freq = Convert.ToDecimal(662.125);
            udtPresets[5].Ch = "5"; udtPresets[5].Freq = Convert.ToDecimal(665.125);
            udtPresets[6].Ch = "6"; udtPresets[6].Freq = Convert.ToDecimal(669.75);
            udtPresets[7].Ch = "7"; udtPresets[7].Freq = Convert.ToDecimal(671.5);
            udtPresets[8].Ch = "8"; udtPresets[8].Freq = Convert.ToDecimal(677);
            udtPresets[9].Ch = "9"; udtPresets[9].Freq = Convert.ToDecimal(678.125);
            udtPresets[10].Ch = "10"; udtPresets[10].Freq = Convert.ToDecimal(678.5);
            cSys.LoadPresets(udtPresets);
            Program.PresetModels.add(ref cSys);
            cSys = null;
        }
        /// <summary>
        /// Make, model and step are the same as in AT_2000_D; only Range "I", the limits, the GUID
        /// and the channel list set the two apart.
        /// </summary>
        private static void AT_2000_I()
        {
            //Basic Edition
            clsSystem cSys = new clsSystem();
            
            // Eleven slots for ten channels; slot 0 is left unset, as in AT_2000_D.
            udtPresets[] udtPresets = new udtPresets[11];
            cSys.LowerRangeLimit = Convert.ToDecimal(487.125);
            cSys.UpperRangeLimit = Convert.ToDecimal(506.5);
            cSys.FreqStep = Convert.ToDecimal(0.025);
            cSys.Make = "Audio Technica";
            cSys.Model = "2000";
            cSys.Range = "I";
            cSys.ModelID = new Guid("{AE485EA0-791A-40B6-995F-67CA31C5581B}");
            cSys.IsPrebuilt = true;
            cSys.IsBasicEdition = true;

            // Channels 1 and 2, 0.5 MHz apart, are the closest pair here. The widest gap is 6 MHz,
            // between channel 6 at 495.375 and channel 7 at 501.375.
            udtPresets[1].Ch = "1"; udtPresets[1].Freq = Convert.ToDecimal(487.125);
            udtPresets[2].Ch = "2"; udtPresets[2].Freq = Convert.ToDecimal(487.625);
            udtPresets[3].Ch = "3"; udtPresets[3].Freq = Convert.ToDecimal(488.875);
            udtPresets[4].Ch = "4"; udtPresets[4].Freq = Convert.ToDecimal(491.75);
            udtPresets[5].Ch = "5"; udtPresets[5].Freq = Convert.ToDecimal(494.375);
            udtPresets[6].Ch = "6"; udtPresets[6].Freq = Convert.ToDecimal(495.375);
            udtPresets[7].Ch = "7"; udtPresets[7].Freq = Convert.ToDecimal(501.375);
            udtPresets[8].Ch = "8"; udtPresets[8].Freq = Convert.ToDecimal(503.375);
            udtPresets[9].Ch = "9"; udtPresets[9].Freq = Convert.ToDecimal(505.75);
            udtPresets[10].Ch = "10"; udtPresets[10].Freq = Convert.ToDecimal(506.5);
            cSys.LoadPresets(udtPresets);
            Program.PresetModels.add(ref cSys);
            cSys = null;
        }

        private static void Create_Audix_Models()
        {
            // These overloads add a display colour as a last argument; the other models rely on
            // the default.
            Create_Linear_Model("Audix", "RAD360", "A", Convert.ToDecimal(566), Convert.ToDecimal(590),
                Convert.ToDecimal(0.125), 0, 0, 0, 0, true, "{177C8389-EF5E-4575-9925-8B213DA80A8D}", System.Drawing.Color.Cyan);
            // Range B ends at 638, where range C begins, so the two share that edge frequency.
            // Each Audix range spans 24 MHz, which is 192 steps of 0.125.
            Create_Linear_Model("Audix", "RAD360", "B", Convert.ToDecimal(614), Convert.ToDecimal(638),
                Convert.ToDecimal(0.125), 0, 0, 0, 0, true, "{BB3C05B4-49FC-4A18-A582-8BE4804B6234}", System.Drawing.Color.Purple);
            Create_Linear_Model("Audix", "RAD360", "C", Convert.ToDecimal(638), Convert.ToDecimal(662),
                Convert.ToDecimal(0.125), 0, 0, 0, 0, true, "{428B0764-F64C-49EF-AFFE-AB26ADC859C8}", System.Drawing.Color.Black);
        }

        /// <summary>
        /// Each Sony helper adds one range with its own channel list. Only UWP 30-33 is built in
        /// this file.
        /// </summary>
        private static void Create_Sony_Models()
        {
            // The six UWP ranges are registered first, then the eleven DWR ranges, in the order
            // the calls appear.
            Sony_UWP_30_33();
            Sony_UWP_38_41();
            Sony_UWP_42_44();
            Sony_64_65();
            Sony_66_67();
            Sony_68_69();

            Sony_DWR_1417();
            Sony_DWR_1821();
            Sony_DWR_2225();
            Sony_DWR_3033();
            Sony_DWR_3436();
            Sony_DWR_3841();
            Sony_DWR_4245();
            Sony_DWR_4649();
            Sony_DWR_5051();
            Sony_DWR_6264();
            Sony_DWR_6769();
        }
        /// <summary>
        /// The range is four TV channel blocks, 30 to 33, each 6 MHz apart. Each block has 47
        /// channels at 0.125 MHz: 566.125 + 46 * 0.125 = 571.875 ends block 30, and block 33 ends
        /// at 584.125 + 5.75 = 589.875, the upper limit.
        /// </summary>
        private static void Sony_UWP_30_33()
        {
            // i restarts at 1 in each of the four loops, and CurrentFreq is overwritten on every
            // pass. Only j carries over from one block to the next.
            int i = 0;
            decimal CurrentFreq = 0;

            clsSystem cSys = new clsSystem();
            cSys.LowerRangeLimit = Convert.ToDecimal(566.125);
            cSys.UpperRangeLimit = Convert.ToDecimal(589.875);
            cSys.Make = "Sony";
            cSys.Model = "UWP";
            cSys.Range = "TV3033";
            // Block starts are 6 MHz apart, which is 48 steps of 0.125. So every generated
            // frequency stays on the 0.125 grid counted from 566.125.
            cSys.FreqStep = Convert.ToDecimal(0.125);
            cSys.ModelID = new Guid("{13B79E64-047C-487B-B961-DAEEAC9CAFEA}");
            // IsBasicEdition is not assigned here, unlike the Audio Technica lists, so it keeps
            // the clsSystem starting value.
            cSys.IsPrebuilt = true;

            // 4 blocks * 47 channels, plus slot 0, which is left unset. j runs on across all four
            // loops from 1 up to 188.
            udtPresets[] udtPresets = new udtPresets[4*47 + 1];
            int j = 1;

            // This loop fills slots 1 to 47 and leaves j at 48 for block 31.
            for (i = 1; i <= 47; i++)
            {
                CurrentFreq = Convert.ToDecimal(566.125) + (i - 1) * Convert.ToDecimal(0.125);
                // The "0#" format pads the index to two digits, giving labels from "30-01" to
                // "30-47".
                udtPresets[j].Ch = String.Format("30-{0}", i.ToString("0#"));
                udtPresets[j].Freq = CurrentFreq;
                j += 1;
            }
            // Block 31 fills slots 48 to 94. Its first channel, 572.125, is two 0.125 steps above
            // block 30's last channel.
            for (i = 1; i <= 47; i++)
            {
                // Block 31 starts 6 MHz above block 30. Its channels sit 0.25 MHz above block 30's
                // last channel, so nothing overlaps.
                CurrentFreq = Convert.ToDecimal(572.125) + (i - 1) * Convert.ToDecimal(0.125);
                udtPresets[j].Ch = String.Format("31-{0}", i.ToString("0#"));
                udtPresets[j].Freq = CurrentFreq;
                j += 1;
            }
            // Block 32 fills slots 95 to 141, ending at 583.875.
            for (i = 1; i <= 47; i++)
            {
                // Block 32 starts 6 MHz above block 31.
                CurrentFreq = Convert.ToDecimal(578.125) + (i - 1) * Convert.ToDecimal(0.125);
                udtPresets[j].Ch = String.Format("32-{0}", i.ToString("0#"));
                udtPresets[j].Freq = CurrentFreq;
                j += 1;
            }
            // Block 33 fills slots 142 to 188, the array's upper bound. After the loop j is 189
            // and is not read again.
            for (i = 1; i <= 47; i++)
            {
                // Block 33 ends on 589.875. Changing the count of 47 or the 0.125 step moves this
                // past UpperRangeLimit.
                CurrentFreq = Convert.ToDecimal(584.125) + (i - 1) * Convert.ToDecimal(0.125);
                udtPresets[j].Ch = String.Format("33-{0}", i.ToString("0#"));
                udtPresets[j].Freq = CurrentFreq;
                j += 1;
            }
            cSys.LoadPresets(udtPresets);
            Program.PresetModels.add(ref cSys);
            cSys = null;
        }
    }
}
