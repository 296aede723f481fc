/*
 * Registers the built-in Sennheiser frequency presets with Program.PresetModels.
 * Create_Sennheiser_Models is the only entry point. Most ranges are added with one
 * Create_Linear_Model call each, passing fixed bounds and settings. Ranges with a hand-picked
 * channel list call their own helper instead. Each helper fills a new clsSystem with make, range
 * label, limits, step and a fixed ModelID, loads a 1-based udtPresets array into it, and passes
 * the object to PresetModels.add. Every entry carries its own hard-coded GUID string.
 */
using System;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region Sennheiser Model section
        /// <summary>
        /// Each one-line row passes, in order: make, model and range label strings, a lower and an
        /// upper bound, one more decimal that is 0.025M or 0.005M, four further decimals, a flag
        /// and a GUID string. What those values control is decided inside Create_Linear_Model. Rows
        /// and helpers run top to bottom, so the order of the lines below is the order in which
        /// entries are added.
        /// </summary>
        private static void Create_Sennheiser_Models()  // Model preload section
        {

            // Evolution G1
            Create_Linear_Model("Sennheiser", "Evol G1", "A", 518, 550, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{4AF2402D-1FF9-478b-8EF1-C6C0DF016B97}");
            Create_Linear_Model("Sennheiser", "Evol G1", "B", 630, 662, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{C285B85F-CC60-4ea8-BDD3-39D70CE533BB}");
            Create_Linear_Model("Sennheiser", "Evol G1", "C", 740, 772, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{6FAA12FD-6D3A-4a72-81B8-A212012DE46F}");

            // Evolution G2
            Create_Linear_Model("Sennheiser", "Evol G2", "A", 518, 554, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{FDB10AF9-A1A4-472a-A9D3-F611CEC6FD17}");
            Create_Linear_Model("Sennheiser", "Evol G2", "B", 626, 662, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{265ECF50-2B5C-4cf4-9A51-4C6DFF7217FB}");
            Create_Linear_Model("Sennheiser", "Evol G2", "C", 740, 776, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{89290CDC-B36E-4f20-BF8A-1334D5133127}");
            Create_Linear_Model("Sennheiser", "Evol G2", "D", 786, 822, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{D009E284-5E12-42d6-98C2-54220388898D}");
            Create_Linear_Model("Sennheiser", "Evol G2", "E", 830, 866, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{017CDBE1-69BD-49fb-93A0-1F34097F3A40}");

            // Evolution G2 IEM
            Create_Linear_Model("Sennheiser", "Evol G2 IEM", "G", 572, 608, 0.025M, 0.399M, 0.0M, 0.0M, 0.0M, true, "{4DC0A327-391E-4cd4-A123-77F5F1A31146}");

            // Evolution G3
            Create_Linear_Model("Sennheiser", "Evol G3", "A1", 470.1M, 558, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{79F17336-35C1-4663-97F2-21A00F30264C}");
            // The A1 row above starts at 470.1M and shares the upper bound 558 with this A row.
            // The two G3 ranges therefore overlap from 516 to 558. Overlap between rows is allowed
            // here.
            Create_Linear_Model("Sennheiser", "Evol G3", "A", 516, 558, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{867164B1-4499-4f1b-AC34-149875B54A1D}");
            Create_Linear_Model("Sennheiser", "Evol G3", "B", 626, 668, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{C54D0208-D1BD-451d-9904-6782A9249095}");
            Create_Linear_Model("Sennheiser", "Evol G3", "C", 734, 776, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{CF68FF76-77AE-4d1e-AB81-C05356C105AB}");

            Create_Linear_Model("Sennheiser", "Evol G3", "D", 780, 822, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{256AC77F-92F2-492c-ACC5-E9E256C93472}");
            Create_Linear_Model("Sennheiser", "Evol G3", "E", 823, 865, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{1E1E682D-2DBB-41d0-9EF9-F90FDEC925E0}");
            Create_Linear_Model("Sennheiser", "Evol G3", "G", 566, 608, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{150B0A49-1DBB-43fe-8AE5-82951E9EE19A}");
            Create_Linear_Model("Sennheiser", "Evol G3", "J", 779, 810, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{5CA0F2DE-BF2C-46AA-A7DC-55DAF70B4A5B}");

            // Evolution G4
            Create_Linear_Model("Sennheiser", "Evol G4", "Aw+", 470.1M, 558, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{808AE42E-EB00-430B-A577-74B1939E3843}");
            // Gw1 ends at 607.9M, while Gw spans 558 to 626. The whole Gw1 range therefore lies
            // inside Gw.
            Create_Linear_Model("Sennheiser", "Evol G4", "Gw1", 558, 607.9M, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{E3B2A57F-5877-49B3-A6FB-C9BC04EE12FD}");
            Create_Linear_Model("Sennheiser", "Evol G4", "Gw", 558, 626, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{82E5932E-20A4-4F84-AC23-849BADE5C1D7}");
            Create_Linear_Model("Sennheiser", "Evol G4", "Bw", 626, 698, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{72855BAC-BE61-4CFF-B21F-A9F7920E85A2}");

            // Evolution G4 IEM
            Create_Linear_Model("Sennheiser", "Evol G4 IEM", "A1", 470.1M, 516, 0.025M, 0.399M, 0.0M, 0.0M, 0.0M, true, "{859C108B-9B40-40FB-953D-C770B30FA7A1}");
            // All four G4 IEM rows, like the G2 IEM row, pass 0.399M as the sixth argument. The
            // other Evolution rows pass 0.0M there.
            Create_Linear_Model("Sennheiser", "Evol G4 IEM", "A", 516, 558, 0.025M, 0.399M, 0.0M, 0.0M, 0.0M, true, "{1A2F9599-394C-4FA3-B4E6-A4B01D56EE30}");
            Create_Linear_Model("Sennheiser", "Evol G4 IEM", "G", 566, 608, 0.025M, 0.399M, 0.0M, 0.0M, 0.0M, true, "{2DA7C2F0-20E5-4BFF-B1D9-97FEA874F6BA}");
            Create_Linear_Model("Sennheiser", "Evol G4 IEM", "B", 626, 668, 0.025M, 0.399M, 0.0M, 0.0M, 0.0M, true, "{54197219-8153-46F3-9E51-9492F176D040}");

            // 2000 Series M Band
            Create_Linear_Model("Sennheiser", "2000", "A", 516, 558, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{2A3A406F-A3C9-4c78-AAA8-D7AAFACB14F3}");
            Create_Linear_Model("Sennheiser", "2000", "B", 626, 698, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{0BC44667-267F-415c-A7A9-E4B960A8E175}");
            Create_Linear_Model("Sennheiser", "2000", "G", 558, 626, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{B2048F45-F17E-408b-B7F0-6E5F055AFB7B}");
            Create_Linear_Model("Sennheiser", "2000", "C", 718, 790, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{4491549E-C0D0-409C-A2CC-E82B58E76A06}");
            Create_Linear_Model("Sennheiser", "2000", "D", 790, 865, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{AB55079C-9FB0-4774-8B3F-21A0232934F9}");
            Create_Linear_Model("Sennheiser", "2000", "JA", 779, 810, 0.025M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{26A10222-1B8A-445B-A27A-99DD739565DC}");

            // 3000 Series
            Create_Linear_Model("Sennheiser", "EK3253", "556-592", 556, 592, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{05ffe089-d041-44af-8c21-2f863bf104f7}");
            // The EK3253, EM3732 and EM3732-II rows pass 0.005M where the Evolution and 2000 rows
            // pass 0.025M. This matches the 5.0M / 1000 FreqStep that the helpers set by hand.
            Create_Linear_Model("Sennheiser", "EK3253", "576-611", 576, 611, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{735b0537-349c-48c6-a1f2-c972683c99a6}");

            Create_Linear_Model("Sennheiser", "EM3732", "A", 470, 560, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{546B4D0C-5ECE-4732-AF91-E18BDB9839EC}");
            Create_Linear_Model("Sennheiser", "EM3732", "B", 518, 608, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{92D54634-DC43-4aa7-8B09-F6F22D12B7F0}");
            // Range C of the EM3732 is built by its own helper instead of a Create_Linear_Model
            // row. It is called between the B and D rows, so entries are still added in letter
            // order.
            Sennheiser_3732_C();
            Create_Linear_Model("Sennheiser", "EM3732", "D", 614, 704, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{833D65D5-1892-4779-AB06-4B7EF92A16C2}");
            Create_Linear_Model("Sennheiser", "EM3732", "E", 678, 768, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{A9B6066A-3A23-43d9-9AE0-89C4F1B5EF90}");
            Create_Linear_Model("Sennheiser", "EM3732", "F", 708, 798, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{5A4B8097-B4F0-4f35-B220-8AF325390D0D}");
            Create_Linear_Model("Sennheiser", "EM3732", "G", 776, 866, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{B299EFC5-32A0-4150-B6D2-638F80499075}");
            Create_Linear_Model("Sennheiser", "EM3732", "H", 814, 904, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{7A7B0A14-6799-4873-B594-85D7FD829E94}");
            Create_Linear_Model("Sennheiser", "EM3732", "I", 870, 960, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{1A1424C1-07FC-4095-A8A0-1A0F02BE8E9A}");

            // Each EM3732-II helper runs just before the generic row with the same letter.
            // Sennheiser_3732_II_L_US precedes L here, and Sennheiser_3732_II_N_US precedes N
            // below.
            Sennheiser_3732_II_L_US();
            Create_Linear_Model("Sennheiser", "EM3732-II", "L", 470, 638, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{B00C3472-3044-4C49-A176-1B498194CF2C}");
            Sennheiser_3732_II_N_US();
            Create_Linear_Model("Sennheiser", "EM3732-II", "N", 614, 698, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{E80CC430-44C0-4FB7-94CC-AFE23D12AC2C}");
            Create_Linear_Model("Sennheiser", "EM3732-II", "P", 776, 960, 0.005M, 0.0M, 0.0M, 0.0M, 0.0M, true, "{70C29AAD-146B-4062-AF32-321DC1FAFFD8}");

            // The EM6000 and EM9046 rows differ from the earlier rows in three ways. They pass
            // 0.599M, 0.0249M and 0.0249M where the earlier rows mostly pass 0.0M. They pass -1.0M
            // as the last decimal. They pass false instead of true as the flag.
            Create_Linear_Model("Sennheiser", "EM6000", "A1-4", 470, 558, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{8865527B-51C3-45B4-B753-7831957B45B5}");
            Create_Linear_Model("Sennheiser", "EM6000", "A5-8", 550, 638, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{CCE927A8-CC5D-4750-9C26-E1E4B0DC3D24}");

            Create_Linear_Model("Sennheiser", "EM9046", "A1", 470, 491, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{A6343CA2-7394-4BC2-8E77-2EB977B25C40}");
            // EM9046 A ranges are not back to back. A1 ends at 491 and A2 starts at 494, leaving a
            // 3 unit gap. A2 ends at 518 while A3 starts at 510, so those two overlap by 8.
            Create_Linear_Model("Sennheiser", "EM9046", "A2", 494, 518, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{A7D0DCC9-E506-4D0D-B984-E5B6EE5F9782}");
            Create_Linear_Model("Sennheiser", "EM9046", "A3", 510, 534, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{F97D0CB5-B6C6-40CF-8CEF-C2CA8817ACFA}");
            Create_Linear_Model("Sennheiser", "EM9046", "A4", 534, 558, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{57821E95-8E03-4DBA-B002-64BE8608E9CC}");
            Create_Linear_Model("Sennheiser", "EM9046", "A5", 550, 574, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{985C2EAF-223C-465C-A1CC-45593567B77F}");
            Create_Linear_Model("Sennheiser", "EM9046", "A6", 574, 598, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{6FBDD752-79CC-4800-9B86-B1C85F9FB0BD}");
            Create_Linear_Model("Sennheiser", "EM9046", "A7", 590, 614, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{EC7614AA-6D43-4F7F-B111-BEDBCCA7BB2B}");
            Create_Linear_Model("Sennheiser", "EM9046", "A8", 614, 638, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{EB2EF989-0F56-40AD-BBDB-88CAA358F646}");

            // B1 starts at 630, below A8's upper bound of 638, so the A and B blocks overlap from
            // 630 to 638.
            Create_Linear_Model("Sennheiser", "EM9046", "B1", 630, 654, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{720A56C4-25A8-4F62-A56E-8A4150DA0261}");
            Create_Linear_Model("Sennheiser", "EM9046", "B2", 654, 678, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{EFCD79DF-E320-48DF-B987-028069894704}");
            Create_Linear_Model("Sennheiser", "EM9046", "B3", 670, 694, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{6E73ABD9-9D0C-4F21-9710-3C3E017AA513}");
            Create_Linear_Model("Sennheiser", "EM9046", "B4", 694, 718, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{E20CD6D1-17B3-40C1-8087-1CC0572F286C}");
            Create_Linear_Model("Sennheiser", "EM9046", "B5", 710, 734, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{6288A30D-8409-4426-AD26-BCA826816CDE}");
            Create_Linear_Model("Sennheiser", "EM9046", "B6", 734, 758, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{0C8D1FD6-E1B8-4503-A17A-03383F62AA2A}");
            Create_Linear_Model("Sennheiser", "EM9046", "B7", 750, 774, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{909940A2-92A1-4E94-8F40-BFDE3DEB9692}");
            Create_Linear_Model("Sennheiser", "EM9046", "B8", 774, 798, 0.025M, 0.599M, 0.0249M, 0.0249M, -1.0M, false, "{E99439B6-1C42-484C-8A10-1BE19F09E0C4}");

            // Each helper from here on adds one fixed channel list. A and B variants of the same
            // span are added as consecutive pairs, except 572-596 and 614-638, which have one
            // helper each.
            Sennheiser_506_530_A();
            Sennheiser_506_530_B();

            Sennheiser_560_584_A();
            Sennheiser_560_584_B();

            Sennheiser_572_596_A();

            Sennheiser_584_608_A();
            Sennheiser_584_608_B();

            Sennheiser_638_662_A();
            Sennheiser_638_662_B();

            Sennheiser_614_638();

            Sennheiser_674_697_A();
            Sennheiser_674_697_B();

            Sennheiser_722_746_A();
            Sennheiser_722_746_B();
        }

        /// <summary>
        /// Builds the "506-530 A" entry: 16 named channels at fixed frequencies. It registers them
        /// as one prebuilt system, then drops its local reference.
        /// </summary>
        private static void Sennheiser_506_530_A()
        {
            clsSystem System = new clsSystem();
            // Both limits equal the extreme presets. Preset 1 is 506.2M and preset 16 is 529.875M,
            // so every channel lies on or within the range.
            System.LowerRangeLimit = 506.2M;
            System.UpperRangeLimit = 529.875M;
            System.Make = "Sennheiser";
            // Model is a single space, and Range carries the distinguishing label.
            System.Model = " ";
            System.Range = "506-530 A";
            // Decimal division keeps this exact: 5.0M / 1000 gives 0.005M, with no binary
            // rounding.
            System.FreqStep = 5.0M / 1000;
            // The GUID is a constant, so this entry gets the same ModelID on every run.
            System.ModelID = new Guid("{88FA76AD-5382-4896-A4A5-D26BDB27C4D5}");
            System.IsPrebuilt = true;
            // The A helpers set IsBasicEdition to true alongside IsPrebuilt.
            System.IsBasicEdition = true;

            // Element 0 is never assigned below and keeps the default udtPresets value. Channels 1
            // to 16 fill the rest.
            udtPresets[] Presets = new udtPresets[17]; // Array starts at 1, not 0

            // Each label is "(0/n)", where n matches the array index. The B variant uses "(1/n)"
            // instead.
            Presets[1].Ch = "(0/1)";
            Presets[1].Freq = 506.2M;
            Presets[2].Ch = "(0/2)";
            Presets[2].Freq = 506.7M;
            Presets[3].Ch = "(0/3)";
            Presets[3].Freq = 507.6M;
            Presets[4].Ch = "(0/4)";
            Presets[4].Freq = 508.2M;
            Presets[5].Ch = "(0/5)";
            Presets[5].Freq = 509.2M;
            Presets[6].Ch = "(0/6)";
            Presets[6].Freq = 510.4M;
            Presets[7].Ch = "(0/7)";
            Presets[7].Freq = 511.1M;
            Presets[8].Ch = "(0/8)";
            Presets[8].Freq = 511.5M;
            Presets[9].Ch = "(0/9)";
            // Channels are not evenly spaced. There is a jump of 6.625 from 511.5M to 518.125M
            // between channels 8 and 9.
            Presets[9].Freq = 518.125M;
            Presets[10].Ch = "(0/10)";
            Presets[10].Freq = 520.275M;
            Presets[11].Ch = "(0/11)";
            Presets[11].Freq = 521.0M;
            Presets[12].Ch = "(0/12)";
            Presets[12].Freq = 522.275M;
            Presets[13].Ch = "(0/13)";
            Presets[13].Freq = 524.125M;
            Presets[14].Ch = "(0/14)";
            Presets[14].Freq = 525.0M;
            Presets[15].Ch = "(0/15)";
            Presets[15].Freq = 527.575M;
            Presets[16].Ch = "(0/16)";
            Presets[16].Freq = 529.875M;

            // Presets are loaded into the system before it is added, so the object passed to add
            // already holds its channel list.
            System.LoadPresets(Presets);

            // add receives the variable by ref, so it may reassign it. Setting it to null
            // afterwards only ends this method's use of the reference.
            Program.PresetModels.add(ref System);
            System = null;
        }

        /// <summary>
        /// Builds the "506-530 B" entry. Its steps match the A helper, but it uses a different
        /// channel list, different limits and a different ModelID.
        /// </summary>
        private static void Sennheiser_506_530_B()
        {
            clsSystem System = new clsSystem();

            // The lower limit is 512.125M, not 506. This is the lowest preset in this list, even
            // though the range label reads 506-530.
            System.LowerRangeLimit = 512.125M;
            System.UpperRangeLimit = 529.875M;
            System.Make = "Sennheiser";
            System.Model = " ";
            System.Range = "506-530 B";
            System.FreqStep = 5.0M / 1000;
            System.ModelID = new Guid("{1C7A19B5-464D-421e-9E59-42510AAC020E}");
            // Unlike the A helpers, this method does not assign IsBasicEdition, so that property
            // keeps clsSystem's default.
            System.IsPrebuilt = true;

            udtPresets[] Presets = new udtPresets[17]; // Array starts at 1, not 0

            // The "(1/n)" labels set these channels apart from the "(0/n)" channels of the A list
            // that shares this span.
            Presets[1].Ch = "(1/1)";
            Presets[1].Freq = 512.125M;
            Presets[2].Ch = "(1/2)";
            Presets[2].Freq = 512.625M;
            Presets[3].Ch = "(1/3)";
            Presets[3].Freq = 513.375M;
            Presets[4].Ch = "(1/4)";
            Presets[4].Freq = 514.375M;
            Presets[5].Ch = "(1/5)";
            Presets[5].Freq = 515.875M;
            Presets[6].Ch = "(1/6)";
            Presets[6].Freq = 517.875M;
            Presets[7].Ch = "(1/7)";
            Presets[7].Freq = 524.125M;
            Presets[8].Ch = "(1/8)";
            Presets[8].Freq = 524.625M;
            Presets[9].Ch = "(1/9)";
            Presets[9].Freq = 525.375M;
            Presets[10].Ch = "(1/10)";
            Presets[10].Freq = 526.375M;
            Presets[11].Ch = "(1/11)";
            Presets[11].Freq = 527.875M;
            Presets[12].Ch = "(1/12)";
            Presets[12].Freq = 529.875M;
            Presets[13].Ch = "(1/13)";
            // The list is not sorted by frequency. Channel 12 is 529.875M, then channel 13 drops
            // back to 518.625M. The array index follows channel number, not frequency order.
            Presets[13].Freq = 518.625M;
            Presets[14].Ch = "(1/14)";
            Presets[14].Freq = 523.7M;
            Presets[15].Ch = "(1/15)";
            Presets[15].Freq = 524.425M;
            Presets[16].Ch = "(1/16)";
            Presets[16].Freq = 526.15M;

            // The same sequence as the A helper: load presets, add by ref, then clear the local
            // variable.
            System.LoadPresets(Presets);
            Program.PresetModels.add(ref System);
            System = null;
        }

        /// <summary>
        /// Builds the "560-584 A" entry of 16 fixed channels. It uses the same steps and
        /// IsBasicEdition setting as the 506-530 A helper.
        /// </summary>
        private static void Sennheiser_560_584_A()
        {
            clsSystem System = new clsSystem();
            // These limits are round values, not the extreme presets. The lowest channel is
            // 560.125M and the highest is 583.5M, both inside 560 to 584.
            System.LowerRangeLimit = 560M;
            System.UpperRangeLimit = 584M;
            System.Make = "Sennheiser";
            System.Model = " ";
            System.Range = "560-584 A";
            System.FreqStep = 5.0M / 1000;
            System.ModelID = new Guid("{C98F06B5-7E55-4189-AAE0-7F0AC76E83D8}");
            System.IsPrebuilt = true;
            System.IsBasicEdition = true;

            udtPresets[] Presets = new udtPresets[17]; // Array starts at 1, not 0

            // Channels 1 to 8 sit between 560.125M and 570.25M. Channel 9 jumps to 578.2M, so the
            // list has a gap of about 8 between those two groups.
            Presets[1].Ch = "(0/1)";
            Presets[1].Freq = 560.125M;
            Presets[2].Ch = "(0/2)";
            Presets[2].Freq = 561.0M;
            Presets[3].Ch = "(0/3)";
            Presets[3].Freq = 563.575M;
            Presets[4].Ch = "(0/4)";
            Presets[4].Freq = 565.875M;
            Presets[5].Ch = "(0/5)";
            Presets[5].Freq = 566.5M;
            Presets[6].Ch = "(0/6)";
            Presets[6].Freq = 568.65M;
            Presets[7].Ch = "(0/7)";
            Presets[7].Freq = 569.775M;
            Presets[8].Ch = "(0/8)";
            Presets[8].Freq = 570.25M;
            Presets[9].Ch = "(0/9)";
            Presets[9].Freq = 578.2M;
            Presets[10].Ch = "(0/10)";
            Presets[10].Freq = 578.7M;
            Presets[11].Ch = "(0/11)";
            Presets[11].Freq = 579.6M;
            Presets[12].Ch = "(0/12)";
            Presets[12].Freq = 580.2M;
            Presets[13].Ch = "(0/13)";
            Presets[13].Freq = 581.2M;
            Presets[14].Ch = "(0/14)";
            Presets[14].Freq = 582.4M;
            Presets[15].Ch = "(0/15)";
            Presets[15].Freq = 583.1M;
            Presets[16].Ch = "(0/16)";
            Presets[16].Freq = 583.5M;

            // Loading, registering and clearing follow the same order as in the other helpers. The
            // new object is referenced only through PresetModels once this method returns.
            System.LoadPresets(Presets);
            Program.PresetModels.add(ref System);
            System = null;
        }
    #endregion
}
}
