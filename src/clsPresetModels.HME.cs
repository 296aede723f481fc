/*
 * Builds the HME preset systems and registers each one with the shared Program.PresetModels
 * collection. Create_HME_Models is the single entry point. It first adds two systems for the 800
 * that span 450 to 500. It then walks six Pro 850 bands, passing each band's limits, step and
 * color to Create_Linear_Model and immediately afterwards calling a matching method that builds a
 * "Stock" system with the same limits, step and color plus a fixed channel table. Each method that
 * builds a clsSystem here keeps the same order: fill it with an object initializer, build any
 * udtPresets array with a default entry at element 0 and call LoadPresets, then pass the system by
 * reference to add.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {


        /// <summary>
        /// The call order fixes the order in which systems reach Program.PresetModels.add: both 800
        /// systems first, then each Pro 850 band as a pair, the Create_Linear_Model entry followed
        /// directly by its Stock counterpart. Each pair shares lower limit, upper limit, step .025
        /// and color, while the GUIDs and Range labels differ ("1 TX" against "1 TX Stock"). A
        /// change to a band's limits or color therefore has to be made both in the call here and in
        /// the matching method.
        /// </summary>
        private static void Create_HME_Models()
        {
            HME_800_Range();
            HME_800_Stock();
            // Each upper bound is the lower bound plus 18, less one step: 488 + 18 - 0.025 =
            // 505.975. So (505.975 - 488) / 0.025 = 719 steps give 720 grid points, and the next
            // band can start at 506 without sharing a point. Math.Round to three places keeps the
            // bound at three decimals. The four 0M arguments and the false flag are the same for
            // every band in this method.
            Create_Linear_Model("HME", "Pro 850", "1 TX", (decimal)488, Math.Round((decimal)505.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{10D13ABA-88E7-4764-A608-FC5082F2ED71}", Color.Blue);
            HME_850_1_Pre();
            // The 2 TX band is the 1 TX band moved up by 18 (506 to 523.975), and the 4 TX band is
            // moved up by 54 (542 to 559.975). The stretch from 524 to 541.975 is not covered by
            // any call here.
            Create_Linear_Model("HME", "Pro 850", "2 TX", (decimal)506, Math.Round((decimal)523.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{07375FAC-F9D8-46a6-98B6-B42A3F3AF250}", Color.Black);
            HME_850_2_Pre();
            Create_Linear_Model("HME", "Pro 850", "4 TX", (decimal)542, Math.Round((decimal)559.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{83028A1D-D17B-42aa-8BEE-01110C54DA84}", Color.Red);
            HME_850_4_Pre();
            // The receive bands follow the same pattern as the transmit bands: 9 RX starts at 632,
            // A RX at 650 (+18) and C RX at 686 (+54), each again 18 wide less one step.
            Create_Linear_Model("HME", "Pro 850", "9 RX", (decimal)632, Math.Round((decimal)649.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{2DA29E2B-4789-4b08-BE4F-CC89E40FFC4D}", Color.Orange);
            HME_850_9_Pre();
            Create_Linear_Model("HME", "Pro 850", "A RX", (decimal)650, Math.Round((decimal)667.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{E52BD4D8-E919-4ff9-8BED-117911B7C5C5}", Color.White);
            HME_850_A_Pre();
            Create_Linear_Model("HME", "Pro 850", "C RX", (decimal)686, Math.Round((decimal)703.975, 3), (decimal).025, 0M, 0M, 0M, 0M, false, "{B52B140D-E1E6-4ad6-BE68-AE58BD391F82}", Color.Yellow);
            HME_850_C_Pre();
        }

        /// <summary>
        /// Registers the 800 over 450 to 500 with Range "Custom" and no preset table. With a step
        /// of .005 the span holds 50 / 0.005 = 10000 steps, that is 10001 grid points. Bandwidth
        /// and the IM3, IM5 and IM7 values match HME_800_Stock; the two entries differ only in
        /// step, Range label, ModelID and presets.
        /// </summary>
        private static void HME_800_Range()
        {
            // Guid.Parse throws FormatException on a malformed literal, and nothing here catches
            // it, so that would stop Create_HME_Models before any later model is added. The fixed
            // literal gives this entry the same ModelID on every run.
            clsSystem system = new clsSystem()
            {
                LowerRangeLimit = (decimal)450,
                UpperRangeLimit = (decimal)500,
                FreqStep = (decimal).005,
                Bandwidth = (decimal)0.0249,
                IM3 = (decimal)0.02,
                IM5 = (decimal)0.01,
                IM7 = (decimal)0.005,
                Make = "HME",
                Model = "800",
                Range = "Custom",
                ModelID = Guid.Parse("{82B34057-F234-4bbb-8BC7-EDD61855726E}"),
                IsPrebuilt = true
            };
            // The system is handed to the shared collection by reference. Nothing after this call
            // reads the local variable.
            Program.PresetModels.add(ref system);
        }

        /// <summary>
        /// Registers the 800 "Stock" entry. It has the same limits, bandwidth and IM values as the
        /// Custom entry, but a step ten times finer (0.0005) and 42 fixed channels, U1 to U42.
        /// </summary>
        private static void HME_800_Stock()
        {
            // A step of 0.0005 puts every preset on the grid counted from 450. For U1, (457.5375 -
            // 450) / 0.0005 = 15075, a whole number, whereas the .005 step of the Custom entry
            // would give 1507.5.
            clsSystem system = new clsSystem()
            {
                LowerRangeLimit = (decimal)450,
                UpperRangeLimit = (decimal)500,
                Bandwidth = (decimal)0.0249,
                IM3 = (decimal)0.02,
                IM5 = (decimal)0.01,
                IM7 = (decimal)0.005,
                Make = "HME",
                Model = "800",
                Range = "Stock",
                FreqStep = (decimal)0.0005,
                ModelID = Guid.Parse("{12B48CE8-42AD-4618-A110-A57B52FA83C0}"),
                IsPrebuilt = true
            };
            // Element 0 is a default-constructed udtPresets with neither Ch nor Freq set, so the
            // array holds 43 entries and U1 sits at index 1. Positions in the array therefore run
            // one ahead of channel numbers. Every preset table in this file starts the same way.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "U1", Freq = (decimal)457.5375},
                new udtPresets{ Ch = "U2", Freq = (decimal)457.5875},
                new udtPresets{ Ch = "U3", Freq = (decimal)467.7625},
                new udtPresets{ Ch = "U4", Freq = (decimal)467.8125},
                new udtPresets{ Ch = "U5", Freq = (decimal)467.9125},
                new udtPresets{ Ch = "U6", Freq = (decimal)468.3625},
                new udtPresets{ Ch = "U7", Freq = (decimal)468.4875},
                new udtPresets{ Ch = "U8", Freq = (decimal)468.7625},
                new udtPresets{ Ch = "U9", Freq = (decimal)468.8375},
                new udtPresets{ Ch = "U10", Freq = (decimal)469.1375},
                new udtPresets{ Ch = "U11", Freq = (decimal)469.4625},
                new udtPresets{ Ch = "U12", Freq = (decimal)469.6375},
                new udtPresets{ Ch = "U13", Freq = (decimal)469.6625},
                new udtPresets{ Ch = "U14", Freq = (decimal)469.8875},
                new udtPresets{ Ch = "U15", Freq = (decimal)470.05},
                new udtPresets{ Ch = "U16", Freq = (decimal)470.1},
                new udtPresets{ Ch = "U17", Freq = (decimal)476.05},
                new udtPresets{ Ch = "U18", Freq = (decimal)476.1},
                new udtPresets{ Ch = "U19", Freq = (decimal)491.8},
                new udtPresets{ Ch = "U20", Freq = (decimal)491.85},
                new udtPresets{ Ch = "U21", Freq = (decimal)491.95},
                new udtPresets{ Ch = "U22", Freq = (decimal)492.4},
                new udtPresets{ Ch = "U23", Freq = (decimal)492.525},
                new udtPresets{ Ch = "U24", Freq = (decimal)492.8},
                new udtPresets{ Ch = "U25", Freq = (decimal)492.875},
                new udtPresets{ Ch = "U26", Freq = (decimal)493.175},
                new udtPresets{ Ch = "U27", Freq = (decimal)493.5},
                new udtPresets{ Ch = "U28", Freq = (decimal)493.675},
                new udtPresets{ Ch = "U29", Freq = (decimal)493.7},
                new udtPresets{ Ch = "U30", Freq = (decimal)493.925},
                new udtPresets{ Ch = "U31", Freq = (decimal)497.8},
                new udtPresets{ Ch = "U32", Freq = (decimal)497.85},
                new udtPresets{ Ch = "U33", Freq = (decimal)497.95},
                new udtPresets{ Ch = "U34", Freq = (decimal)498.4},
                new udtPresets{ Ch = "U35", Freq = (decimal)498.525},
                new udtPresets{ Ch = "U36", Freq = (decimal)498.8},
                new udtPresets{ Ch = "U37", Freq = (decimal)498.875},
                new udtPresets{ Ch = "U38", Freq = (decimal)499.175},
                new udtPresets{ Ch = "U39", Freq = (decimal)499.5},
                new udtPresets{ Ch = "U40", Freq = (decimal)499.675},
                new udtPresets{ Ch = "U41", Freq = (decimal)499.7},
                new udtPresets{ Ch = "U42", Freq = (decimal)499.925}
            };
            // LoadPresets runs before add, so the system handed to the collection already carries
            // its channel table. U31 to U42 repeat U19 to U30 shifted up by exactly 6 (491.8 to
            // 497.8, 493.925 to 499.925), and U17 and U18 are U15 and U16 plus 6. All 42 values
            // lie inside 450 to 500.
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
        }

        /// <summary>
        /// Builds the Stock counterpart of the "1 TX" band. It uses the same limits (488 to
        /// 505.975), step .025 and blue color as the Create_Linear_Model call, sets IsBasicEdition,
        /// and adds twelve channels in groups P, S and T of four each. Unlike the 800 entries, it
        /// sets Color and does not set Bandwidth or the IM3, IM5 and IM7 values.
        /// </summary>
        private static void HME_850_1_Pre()
        {
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "1 TX Stock",
                Color = Color.Blue,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)488,
                UpperRangeLimit = Math.Round((decimal)505.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{BB230CE8-A614-4718-AAB8-CF118C8EA02F}"),
                IsPrebuilt = true
            };
            // Every frequency is a multiple of .25 above 488, so all lie on the .025 grid; for
            // example, (490.25 - 488) / 0.025 = 90 steps. The highest value, T4 at 503.75, stays
            // below the upper limit of 505.975.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = (decimal)490.25},
                new udtPresets{ Ch= "P2", Freq = (decimal)491.75},
                new udtPresets{ Ch= "P3", Freq = (decimal)497.25},
                new udtPresets{ Ch= "P4", Freq = (decimal)502.5},
                new udtPresets{ Ch = "S1", Freq = (decimal)490.5},
                new udtPresets{ Ch= "S2", Freq = (decimal)496.25},
                new udtPresets{ Ch= "S3", Freq = (decimal)497.75},
                new udtPresets{ Ch= "S4", Freq = (decimal)503.25},
                new udtPresets{ Ch = "T1", Freq = (decimal)491.25},
                new udtPresets{ Ch= "T2", Freq = (decimal)496.5},
                new udtPresets{ Ch= "T3", Freq = (decimal)502.25},
                new udtPresets{ Ch= "T4", Freq = (decimal)503.75}
            };
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }
        /// <summary>
        /// Builds the same table as HME_850_1_Pre, shifted up by 18 along with the limits. P1 is
        /// 490.25 + 18 = 508.25 and T4 is 503.75 + 18 = 521.75, and every other channel moves by
        /// the same amount. Each channel therefore keeps its distance from the band's lower limit.
        /// </summary>
        private static void HME_850_2_Pre()
        {
            // The limits 506 to 523.975 match the "2 TX" Create_Linear_Model call, but the ModelID
            // GUID is a different literal.
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "2 TX Stock",
                Color = Color.Black,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)506,
                UpperRangeLimit = Math.Round((decimal)523.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{6227AE5D-EBB8-45e4-8590-3D37743031BD}"),
                IsPrebuilt = true
            };
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = (decimal)508.25},
                new udtPresets{ Ch= "P2", Freq = (decimal)509.75},
                new udtPresets{ Ch= "P3", Freq = (decimal)515.25},
                new udtPresets{ Ch= "P4", Freq = (decimal)520.5},
                new udtPresets{ Ch = "S1", Freq = (decimal)508.5},
                new udtPresets{ Ch= "S2", Freq = (decimal)514.25},
                new udtPresets{ Ch= "S3", Freq = (decimal)515.75},
                new udtPresets{ Ch= "S4", Freq = (decimal)521.25},
                new udtPresets{ Ch = "T1", Freq = (decimal)509.25},
                new udtPresets{ Ch= "T2", Freq = (decimal)514.5},
                new udtPresets{ Ch= "T3", Freq = (decimal)520.25},
                new udtPresets{ Ch= "T4", Freq = (decimal)521.75}
            };
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }
        /// <summary>
        /// Builds the 1 TX table shifted up by 54: the lower limit is 488 + 54 = 542, P1 is 490.25
        /// + 54 = 544.25 and T4 is 503.75 + 54 = 557.75.
        /// </summary>
        private static void HME_850_4_Pre()
        {
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "4 TX Stock",
                Color = Color.Red,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)542,
                UpperRangeLimit = Math.Round((decimal)559.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{5BD1B52F-DD2F-4dec-AE22-F715B3FBD82E}"),
                IsPrebuilt = true
            };
            // Each frequency here is wrapped in Math.Round(..., 3), which keeps values such as
            // 544.25 at three decimals. The results still equal the 1 TX values plus 54, and all
            // stay on the .025 grid from 542.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = Math.Round((decimal)544.25, 3)},
                new udtPresets{ Ch= "P2", Freq = Math.Round((decimal)545.75, 3)},
                new udtPresets{ Ch= "P3", Freq = Math.Round((decimal)551.25, 3)},
                new udtPresets{ Ch= "P4", Freq = Math.Round((decimal)556.5, 3)},
                new udtPresets{ Ch = "S1", Freq = Math.Round((decimal)544.5, 3)},
                new udtPresets{ Ch= "S2", Freq = Math.Round((decimal)550.25, 3)},
                new udtPresets{ Ch= "S3", Freq = Math.Round((decimal)551.75, 3)},
                new udtPresets{ Ch= "S4", Freq = Math.Round((decimal)557.25, 3)},
                new udtPresets{ Ch = "T1", Freq = Math.Round((decimal)545.25, 3)},
                new udtPresets{ Ch= "T2", Freq = Math.Round((decimal)550.5, 3)},
                new udtPresets{ Ch= "T3", Freq = Math.Round((decimal)556.25, 3)},
                new udtPresets{ Ch= "T4", Freq = Math.Round((decimal)557.75, 3)}
            };
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }
        /// <summary>
        /// Builds the Stock counterpart of the "9 RX" band, with limits 632 to 649.975 and 36
        /// channels in groups P, S and T of twelve each.
        /// </summary>
        private static void HME_850_9_Pre()
        {
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "9 RX Stock",
                Color = Color.Orange,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)632,
                UpperRangeLimit = Math.Round((decimal)649.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{9A3677EE-CFCF-421F-9CB8-25E4ABCD23BF}"),
                IsPrebuilt = true
            };
            // For each index n, Sn sits .125 below Pn and Tn sits .125 above it, five .025 steps
            // either side. For example, P1 is 633.375, S1 633.25 and T1 633.5; P11 is 647, S11
            // 646.875 and T11 647.125. Three-decimal values still fall on the grid: (633.375 -
            // 632) / 0.025 = 55.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = Math.Round((decimal)633.375, 3)},
                new udtPresets{ Ch= "P2", Freq = (decimal)634},
                new udtPresets{ Ch= "P3", Freq = Math.Round((decimal)635.125, 3)},
                new udtPresets{ Ch= "P4", Freq = (decimal)637},
                new udtPresets{ Ch= "P5", Freq = Math.Round((decimal)637.375, 3)},
                new udtPresets{ Ch= "P6", Freq = Math.Round((decimal)638.375, 3)},
                new udtPresets{ Ch= "P7", Freq = Math.Round((decimal)641.125, 3)},
                new udtPresets{ Ch= "P8", Freq = Math.Round((decimal)643.125, 3)},
                new udtPresets{ Ch= "P9", Freq = (decimal)645.75},
                new udtPresets{ Ch= "P10", Freq = (decimal)646.25},
                new udtPresets{ Ch= "P11", Freq = (decimal)647},
                new udtPresets{ Ch= "P12", Freq = Math.Round((decimal)648.625, 3)},
                new udtPresets{ Ch= "S1", Freq = (decimal)633.25},
                new udtPresets{ Ch= "S2", Freq = Math.Round((decimal)633.875, 3)},
                new udtPresets{ Ch= "S3", Freq = (decimal)635},
                new udtPresets{ Ch= "S4", Freq = Math.Round((decimal)636.875, 3)},
                new udtPresets{ Ch= "S5", Freq = (decimal)637.25},
                new udtPresets{ Ch= "S6", Freq = (decimal)638.25},
                new udtPresets{ Ch= "S7", Freq = (decimal)641},
                new udtPresets{ Ch= "S8", Freq = (decimal)643},
                new udtPresets{ Ch= "S9", Freq = Math.Round((decimal)645.625, 3)},
                new udtPresets{ Ch= "S10", Freq = Math.Round((decimal)646.125, 3)},
                new udtPresets{ Ch= "S11", Freq = Math.Round((decimal)646.875, 3)},
                new udtPresets{ Ch= "S12", Freq = (decimal)648.5},
                new udtPresets{ Ch= "T1", Freq = (decimal)633.5},
                new udtPresets{ Ch= "T2", Freq = Math.Round((decimal)634.125, 3)},
                new udtPresets{ Ch= "T3", Freq = (decimal)635.25},
                new udtPresets{ Ch= "T4", Freq = Math.Round((decimal)637.125, 3)},
                new udtPresets{ Ch= "T5", Freq = (decimal)637.5},
                new udtPresets{ Ch= "T6", Freq = (decimal)638.5},
                new udtPresets{ Ch= "T7", Freq = (decimal)641.25},
                new udtPresets{ Ch= "T8", Freq = (decimal)643.25},
                new udtPresets{ Ch= "T9", Freq = Math.Round((decimal)645.875, 3)},
                new udtPresets{ Ch= "T10", Freq = Math.Round((decimal)646.375, 3)},
                new udtPresets{ Ch= "T11", Freq = Math.Round((decimal)647.125, 3)},
                new udtPresets{ Ch= "T12", Freq = (decimal)648.75}
            };
            // As in the other stock methods, the table is loaded before registration. The P12 and
            // T12 values (648.625 and 648.75) are the highest and stay below the upper limit of
            // 649.975.
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }
        /// <summary>
        /// Builds the 9 RX table shifted up by 18, with limits 650 to 667.975. P1 is 633.375 + 18 =
        /// 651.375 and T12 is 648.75 + 18 = 666.75.
        /// </summary>
        private static void HME_850_A_Pre()
        {
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "A RX Stock",
                Color = Color.White,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)650,
                UpperRangeLimit = Math.Round((decimal)667.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{1199AE98-FEAC-4c71-903B-A0902A80B094}"),
                IsPrebuilt = true
            };
            // The .125 spacing between P, S and T carries over unchanged; for example, P4 is 655,
            // S4 654.875 and T4 655.125.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = Math.Round((decimal)651.375, 3)},
                new udtPresets{ Ch= "P2", Freq = (decimal)652},
                new udtPresets{ Ch= "P3", Freq = Math.Round((decimal)653.125, 3)},
                new udtPresets{ Ch= "P4", Freq = (decimal)655},
                new udtPresets{ Ch= "P5", Freq = Math.Round((decimal)655.375, 3)},
                new udtPresets{ Ch= "P6", Freq = Math.Round((decimal)656.375, 3)},
                new udtPresets{ Ch= "P7", Freq = Math.Round((decimal)659.125, 3)},
                new udtPresets{ Ch= "P8", Freq = Math.Round((decimal)661.125, 3)},
                new udtPresets{ Ch= "P9", Freq = (decimal)663.75},
                new udtPresets{ Ch= "P10", Freq = (decimal)664.25},
                new udtPresets{ Ch= "P11", Freq = (decimal)665},
                new udtPresets{ Ch= "P12", Freq = Math.Round((decimal)666.625, 3)},
                new udtPresets{ Ch= "S1", Freq = (decimal)651.25},
                new udtPresets{ Ch= "S2", Freq = Math.Round((decimal)651.875, 3)},
                new udtPresets{ Ch= "S3", Freq = (decimal)653},
                new udtPresets{ Ch= "S4", Freq = Math.Round((decimal)654.875, 3)},
                new udtPresets{ Ch= "S5", Freq = (decimal)655.25},
                new udtPresets{ Ch= "S6", Freq = (decimal)656.25},
                new udtPresets{ Ch= "S7", Freq = (decimal)659},
                new udtPresets{ Ch= "S8", Freq = (decimal)661},
                new udtPresets{ Ch= "S9", Freq = Math.Round((decimal)663.625, 3)},
                new udtPresets{ Ch= "S10", Freq = Math.Round((decimal)664.125, 3)},
                new udtPresets{ Ch= "S11", Freq = Math.Round((decimal)664.875, 3)},
                new udtPresets{ Ch= "S12", Freq = (decimal)666.5},
                new udtPresets{ Ch= "T1", Freq = (decimal)651.5},
                new udtPresets{ Ch= "T2", Freq = Math.Round((decimal)652.125, 3)},
                new udtPresets{ Ch= "T3", Freq = (decimal)653.25},
                new udtPresets{ Ch= "T4", Freq = Math.Round((decimal)655.125, 3)},
                new udtPresets{ Ch= "T5", Freq = (decimal)655.5},
                new udtPresets{ Ch= "T6", Freq = (decimal)656.5},
                new udtPresets{ Ch= "T7", Freq = (decimal)659.25},
                new udtPresets{ Ch= "T8", Freq = (decimal)661.25},
                new udtPresets{ Ch= "T9", Freq = Math.Round((decimal)663.875, 3)},
                new udtPresets{ Ch= "T10", Freq = Math.Round((decimal)664.375, 3)},
                new udtPresets{ Ch= "T11", Freq = Math.Round((decimal)665.125, 3)},
                new udtPresets{ Ch= "T12", Freq = (decimal)666.75}
            };
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }
        /// <summary>
        /// Builds the 9 RX table shifted up by 54, with limits 686 to 703.975. P1 is 633.375 + 54 =
        /// 687.375 and T12 is 648.75 + 54 = 702.75.
        /// </summary>
        private static void HME_850_C_Pre()
        {
            clsSystem system = new clsSystem()
            {
                Make = "HME",
                Model = "Pro 850",
                Range = "C RX Stock",
                Color = Color.Yellow,
                FreqStep = (decimal).025,
                LowerRangeLimit = (decimal)686,
                UpperRangeLimit = Math.Round((decimal)703.975, 3),
                IsBasicEdition = true,
                ModelID = Guid.Parse("{2BB913BA-FF27-41df-A5BC-53601D1C4DE6}"),
                IsPrebuilt = true
            };
            // The .125 spacing holds here too, for example P12 702.625, S12 702.5 and T12 702.75.
            // The top value stays below the upper limit of 703.975.
            udtPresets[] newPresets = {
                new udtPresets(),
                new udtPresets{ Ch = "P1", Freq = Math.Round((decimal)687.375, 3)},
                new udtPresets{ Ch= "P2", Freq = (decimal)688},
                new udtPresets{ Ch= "P3", Freq = Math.Round((decimal)689.125, 3)},
                new udtPresets{ Ch= "P4", Freq = (decimal)691},
                new udtPresets{ Ch= "P5", Freq = Math.Round((decimal)691.375, 3)},
                new udtPresets{ Ch= "P6", Freq = Math.Round((decimal)692.375, 3)},
                new udtPresets{ Ch= "P7", Freq = Math.Round((decimal)695.125, 3)},
                new udtPresets{ Ch= "P8", Freq = Math.Round((decimal)697.125, 3)},
                new udtPresets{ Ch= "P9", Freq = (decimal)699.75},
                new udtPresets{ Ch= "P10", Freq = (decimal)700.25},
                new udtPresets{ Ch= "P11", Freq = (decimal)701},
                new udtPresets{ Ch= "P12", Freq = Math.Round((decimal)702.625, 3)},
                new udtPresets{ Ch= "S1", Freq = (decimal)687.25},
                new udtPresets{ Ch= "S2", Freq = Math.Round((decimal)687.875, 3)},
                new udtPresets{ Ch= "S3", Freq = (decimal)689},
                new udtPresets{ Ch= "S4", Freq = Math.Round((decimal)690.875, 3)},
                new udtPresets{ Ch= "S5", Freq = (decimal)691.25},
                new udtPresets{ Ch= "S6", Freq = (decimal)692.25},
                new udtPresets{ Ch= "S7", Freq = (decimal)695},
                new udtPresets{ Ch= "S8", Freq = (decimal)697},
                new udtPresets{ Ch= "S9", Freq = Math.Round((decimal)699.625, 3)},
                new udtPresets{ Ch= "S10", Freq = Math.Round((decimal)700.125, 3)},
                new udtPresets{ Ch= "S11", Freq = Math.Round((decimal)700.875, 3)},
                new udtPresets{ Ch= "S12", Freq = (decimal)702.5},
                new udtPresets{ Ch= "T1", Freq = (decimal)687.5},
                new udtPresets{ Ch= "T2", Freq = Math.Round((decimal)688.125, 3)},
                new udtPresets{ Ch= "T3", Freq = (decimal)689.25},
                new udtPresets{ Ch= "T4", Freq = Math.Round((decimal)691.125, 3)},
                new udtPresets{ Ch= "T5", Freq = (decimal)691.5},
                new udtPresets{ Ch= "T6", Freq = (decimal)692.5},
                new udtPresets{ Ch= "T7", Freq = (decimal)695.25},
                new udtPresets{ Ch= "T8", Freq = (decimal)697.25},
                new udtPresets{ Ch= "T9", Freq = Math.Round((decimal)699.875, 3)},
                new udtPresets{ Ch= "T10", Freq = Math.Round((decimal)700.375, 3)},
                new udtPresets{ Ch= "T11", Freq = Math.Round((decimal)701.125, 3)},
                new udtPresets{ Ch= "T12", Freq = (decimal)702.75}
            };
            // LoadPresets again runs before add. This is the last system registered by
            // Create_HME_Models.
            system.LoadPresets(newPresets);
            Program.PresetModels.add(ref system);
            system = null;
        }



    }

}
