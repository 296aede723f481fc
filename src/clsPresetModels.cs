/*
 * Builds the program's catalogue of preset equipment models in Program.PresetModels.
 * Create_Preset_Models first runs one builder per make, most of which go through
 * Create_Linear_Model: it fills a clsSystem with range limits, step and spacing values and hands
 * it a preset entry for every step from start to end frequency. Saved model definitions are then
 * read from PathModelInfo. If the legacy folder exists, its models are read into a separate
 * collection, and MergeModels adds only those whose Model_and_Range_Text is not yet present,
 * copying their definition files into the current folder. The Generic model is added last and the
 * collection's Dirty flag is cleared.
 */
using System;
using System.Drawing;
using System.IO;

namespace DRALAVIA
{
    [System.Runtime.InteropServices.Guid("C0594FE5-7B86-4A8C-878A-C854624FEEF0")]
    public partial class clsPresetModels
    {

        /// <summary>
        /// Built-in models go in before any file is read, so MergeModels' Contains check sees them
        /// together with the saved definitions.
        /// </summary>
        public static void Create_Preset_Models()
        {
            Create_Audix_Models();
            Create_AKG_Models();
            Create_AT_Models();
            Create_EV_Models();
            Create_Sennheiser_Models();
            Create_Telex_BTR_Models();
            Create_HME_Models();
            Create_Lectrosonics_Models();
            Create_Shure_Models();
            Create_Quantum_Models();
            Create_Sony_Models();
            Create_Zaxcom_Models();
            Create_Mipro_Models();
            Create_Micron_Models();
            // Create_Rad_Models has an empty body, so this call adds nothing.
            Create_Rad_Models();
            Create_Wisycom_Models();
            Comtek_BST25();
            Comtek_BST216_Narrow();
            Comtek_BST216_Wide();
            Listen_LT800_216_Narrow();
            Listen_LT800_216_Wide();

            // Loads saved definitions from the current model folder straight into the collection
            // that already holds the built-ins. The legacy call below passes an empty path here
            // and gives the folder in the last argument instead.
            Open_Model_Data(ref Program.PresetModels, clsCoordination.PathModelInfo, true, "");
            // Runs only when the legacy folder exists. Its models are read into a separate
            // collection, so MergeModels can compare them against everything loaded so far before
            // any are added.
            if (Directory.Exists(clsCoordination.LegacyPathModelInfo))
            {
                var LegacyModels = new colModel();
                Open_Model_Data(ref LegacyModels, string.Empty, true, clsCoordination.LegacyPathModelInfo);
                MergeModels(Program.PresetModels, LegacyModels);
            }
            
            // Added after all file loading, so the Generic entry is the last one placed in the
            // collection.
            Create_Generic_Model();
            // Cleared only after every add above, so the flag reflects the catalogue as built here
            // rather than the adds this method made.
            Program.PresetModels.Dirty = false;
        }

        /// <summary>
        /// For each legacy model whose Model_and_Range_Text is not a key in PresetModels, the
        /// model's definition file is copied into PathModelInfo under a cleaned name, and
        /// UDM_FileName is pointed at the copy before the model is added. A failure anywhere in the
        /// copy step is swallowed, and the model is still added with its legacy file path.
        /// </summary>
        private static void MergeModels(colModel PresetModels,  colModel v4Models)
        {
            foreach (clsSystem Model in v4Models.ToList())
            {
                // A legacy model whose text matches any existing model is skipped whole: its file
                // is not copied and it is not added.
                if (!PresetModels.Contains(Model.Model_and_Range_Text))
                {
                    
                    try
                    {
                        
                        // Creates the current model folder on first use, so File.Copy has a
                        // destination directory.
                        if (!Directory.Exists(clsCoordination.PathModelInfo))
                        {
                            Directory.CreateDirectory(clsCoordination.PathModelInfo);
                        }

                        // The name is built from the model and range text plus ".def" and passed
                        // through Program.Clean_Filename by reference before being joined to the
                        // folder path.
                        string filename = Model.Model_and_Range_Text + ".def";
                        string newPath = Path.Combine(clsCoordination.PathModelInfo, Program.Clean_Filename(ref filename));
                        // File.Copy without the overwrite flag throws when the target already
                        // exists, as it also does for a missing source. Either case jumps to the
                        // empty catch with UDM_FileName unchanged.
                        File.Copy(Model.UDM_FileName, newPath);
                        // Reached only after a successful copy, so the model refers to its new
                        // file only when that file was actually written.
                        Model.UDM_FileName = newPath;
                    }
                    catch (Exception)
                    {
                    }

                    // The model is put in a local variable because add takes its argument by ref.
                    clsSystem modelWin4 = Model;
                    PresetModels.add(ref modelWin4);

                }
            }
        }

        /// <summary>
        /// The Generic model has Range set to a single space, no range limits, no step and no
        /// preset list, and it uses a fixed ModelID. It is marked both prebuilt and basic edition.
        /// </summary>
        public static void Create_Generic_Model()
        {
            var Model = new clsSystem()
            {
                Make = "Generic",
                Model = "Generic",
                Range = " ",
                IsPrebuilt = true,
                IsBasicEdition = true,
                ModelID = new Guid("{1BB40DE0-3BCC-4fa2-8A5A-68777E55BFC4}")
            };

            Program.PresetModels.add(ref Model);
            Model = null;
        }

        /// <summary>
        /// Convenience overload that forwards everything with IsRadcom false. IM7 is left at its
        /// default of 0.
        /// </summary>
        private static void Create_Linear_Model(string Make, string Model, string Range, decimal FreqStart, decimal FreqEnd, decimal FreqStep, decimal Bandwidth, decimal IM3, decimal IM3tx3, decimal IM5, bool IsBasicEdition, string Guid, Color Color = default)
        {
            Create_Linear_Model(Make: Make, Model: Model, Range: Range, FreqStart: FreqStart, FreqEnd: FreqEnd, FreqStep: FreqStep, Bandwidth: Bandwidth, IM3: IM3, IM3tx3: IM3tx3, IM5: IM5, IsBasicEdition: IsBasicEdition, Guid: Guid, IsRadcom: false, Color: Color);
        }

        /// <summary>
        /// Core builder for a linear model. It copies the arguments onto a new clsSystem flagged
        /// prebuilt and linear, parses Guid into ModelID (a malformed string throws
        /// FormatException), generates one preset per step across the range, and adds the result to
        /// Program.PresetModels.
        /// </summary>
        private static void Create_Linear_Model(string Make, string Model, string Range, decimal FreqStart, decimal FreqEnd, decimal FreqStep, decimal Bandwidth, decimal IM3, decimal IM3tx3, decimal IM5, bool IsBasicEdition, string Guid, bool IsRadcom, Color Color = default, decimal IM7 = 0)
        {
            var Sys = new clsSystem()
            {
                Make = Make,
                Model = Model,
                Range = Range,
                LowerRangeLimit = FreqStart,
                UpperRangeLimit = FreqEnd,
                FreqStep = FreqStep,
                Bandwidth = Bandwidth,
                IM3 = IM3,
                IM3tx3 = IM3tx3,
                IM5 = IM5,
                IM7 = IM7,
                ModelID = new Guid(Guid),
                IsPrebuilt = true,
                IsBasicEdition = IsBasicEdition,
                Color = Color,
                isLinear = true,
                isRadcom = IsRadcom
            };

            var j = 0;
            // The number of steps is (FreqEnd - FreqStart) / FreqStep + 1, truncated to int, and
            // one extra slot is added because index 0 is never filled. For EV RE1 A, (703.9 -
            // 680.1) / 0.025 = 952, so there are 953 steps and the array length is 954. A FreqStep
            // of zero makes the decimal division throw DivideByZeroException.
            udtPresets[] Presets = new udtPresets[(int)((FreqEnd - FreqStart) / FreqStep + decimal.One) + 1];

            // Filling starts at index 1, so slot 0 keeps its default value and is still passed to
            // LoadPresets.
            j = 1;
            while (j <= Presets.GetUpperBound(0))
            {
                // Each frequency is computed from the start and the index rather than accumulated
                // step by step. For RE1 A, j = 1 gives 680.1 and j = 953 gives 680.1 + 952 × 0.025
                // = 703.9, exactly FreqEnd. When the span is not a whole number of steps,
                // truncation drops the partial step, so the last preset stays below FreqEnd.
                Presets[j].Freq = FreqStart + (j - 1) * FreqStep;
                j += 1;
            }

            // The whole array, including the unfilled slot 0, becomes the model's preset list
            // before the model is added to the collection.
            Sys.LoadPresets(Presets);
            Program.PresetModels.add(ref Sys);
            Sys = null;
        }

        /// <summary>
        /// The Lectrosonics block profiles: a basic-edition linear model with no bandwidth, named by
        /// its range limits and ModelID, with optional spacings.
        /// </summary>
        private static void Create_Linear_Model(string Make, string Model, string Range, decimal LowerRangeLimit, decimal UpperRangeLimit, decimal FreqStep, string ModelID, decimal IM3 = 0, decimal IM3tx3 = 0, decimal IM5 = 0, decimal IM7 = 0, Color Color = default)
        {
            // Maps the range-limit names onto FreqStart and FreqEnd and passes IsRadcom false.
            Create_Linear_Model(Make: Make, Model: Model, Range: Range, FreqStart: LowerRangeLimit, FreqEnd: UpperRangeLimit, FreqStep: FreqStep, Bandwidth: 0, IM3: IM3, IM3tx3: IM3tx3, IM5: IM5, IsBasicEdition: true, Guid: ModelID, IsRadcom: false, Color: Color, IM7: IM7);
        }

        /// <summary>
        /// No file of the program holds the Rad models' data, so none are built.
        /// </summary>
        private static void Create_Rad_Models()
        {
        }

        /// <summary>
        /// Every model here goes through the basic linear builder with a 0.025 step. RE1 ranges run
        /// from 0.1 above one whole frequency to 0.1 below another, while REV and R300 ranges start
        /// and end on whole values.
        /// </summary>
        private static void Create_EV_Models()
        {
            // BSR
            Create_Linear_Model(Make: "EV", Model: "RE1", Range: "A", FreqStart: 680.1m, FreqEnd: 703.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{701261E2-0881-4f78-8C6F-DAA7B5E48EF9}");
            Create_Linear_Model(Make: "EV", Model: "RE1", Range: "B", FreqStart: 722.1m, FreqEnd: 745.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{F5855442-FBA8-4cbd-861B-B06DAF6531ED}");
            Create_Linear_Model(Make: "EV", Model: "RE1", Range: "C", FreqStart: 776.1m, FreqEnd: 799.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{1BD04E11-5E33-4081-8F96-EDC234648512}");
            Create_Linear_Model(Make: "EV", Model: "RE1", Range: "G", FreqStart: 614.1m, FreqEnd: 637.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{A87F933E-EB0A-4d45-A686-F61B69948333}");
            Create_Linear_Model(Make: "EV", Model: "RE1", Range: "F", FreqStart: 650.1m, FreqEnd: 673.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{AF153E60-800A-4efe-9CE0-EEE76686B807}");


            // REV
            Create_Linear_Model(Make: "EV", Model: "REV", Range: "C1", FreqStart: 614m, FreqEnd: 638m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{A89E13E7-F0DF-434a-92C8-6521EDD92A1B}");
            Create_Linear_Model(Make: "EV", Model: "REV", Range: "C2", FreqStart: 650m, FreqEnd: 674m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{30B255C5-87CF-4874-AA4D-55794D63CB1F}");
            Create_Linear_Model(Make: "EV", Model: "REV", Range: "C3", FreqStart: 674m, FreqEnd: 698m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{C07478C8-B762-4704-9F14-40B7C24EFB00}");
            Create_Linear_Model(Make: "EV", Model: "REV", Range: "C5", FreqStart: 722m, FreqEnd: 746m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{B3BDF12C-CB3A-40c4-BFBC-B8C9736EF92B}");


            // SAFE-1000
            Create_Linear_Model(Make: "Telex", Model: "SAFE-1000", Range: "A", FreqStart: 680.1m, FreqEnd: 703.9m, FreqStep: 0.025m, Bandwidth: 0.499m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{4c94cb0c-fcfb-4c7b-b956-8c9bf16cb961}");
            Create_Linear_Model(Make: "Telex", Model: "SAFE-1000", Range: "B", FreqStart: 722.1m, FreqEnd: 745.9m, FreqStep: 0.025m, Bandwidth: 0.499m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{d263f86b-3079-4158-a3ec-4bbc07e19ee9}");
            Create_Linear_Model(Make: "Telex", Model: "SAFE-1000", Range: "G", FreqStart: 614.1m, FreqEnd: 637.9m, FreqStep: 0.025m, Bandwidth: 0.499m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{9CAEB554-7ADD-46c8-81D1-246222BCBF4F}");
            Create_Linear_Model(Make: "Telex", Model: "SAFE-1000", Range: "F", FreqStart: 650.1m, FreqEnd: 673.9m, FreqStep: 0.025m, Bandwidth: 0.499m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{E484249A-46E9-4917-8647-7E614E0D3E8D}");

            // R300
            Create_Linear_Model(Make: "EV", Model: "R300", Range: "A", FreqStart: 618m, FreqEnd: 634m, FreqStep: 0.025m, Bandwidth: 0, IM3: 0, IM3tx3: 0, IM5: 0, IsBasicEdition: true, Guid: "{4410D175-1272-43AE-96BE-E34F37289247}");
            Create_Linear_Model(Make: "EV", Model: "R300", Range: "B", FreqStart: 678m, FreqEnd: 694m, FreqStep: 0.025m, Bandwidth: 0, IM3: 0, IM3tx3: 0, IM5: 0, IsBasicEdition: true, Guid: "{F8A280B6-BD78-4BFE-8EA1-9D468BB9BA9F}");
            Create_Linear_Model(Make: "EV", Model: "R300", Range: "E", FreqStart: 850m, FreqEnd: 865m, FreqStep: 0.025m, Bandwidth: 0, IM3: 0, IM3tx3: 0, IM5: 0, IsBasicEdition: true, Guid: "{05CF7490-6037-4CAE-A1FF-FC275B9DC804}");
            Create_Linear_Model(Make: "EV", Model: "R300", Range: "T", FreqStart: 794m, FreqEnd: 806m, FreqStep: 0.025m, Bandwidth: 0, IM3: 0, IM3tx3: 0, IM5: 0, IsBasicEdition: true, Guid: "{072D444C-814A-4F4E-96F3-1D37EE4ADA46}");
        }

        /// <summary>
        /// Builds the BTR families. BTR-80n entries carry small spacing values and are basic
        /// edition. BTR-800 entries have all zero values. BTR-1 entries use a 0.399 bandwidth and
        /// are not basic edition. BTR-600 comes from two dedicated methods instead of the linear
        /// builder.
        /// </summary>
        private static void Create_Telex_BTR_Models()
        {
            // 214
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "A TX", FreqStart: 518.1m, FreqEnd: 535.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{57134705-FA6E-4687-A513-3F02F5434C5C}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "B TX", FreqStart: 536.1m, FreqEnd: 553.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{98FB8A84-AA82-4e6e-8403-A4BBB0615BC8}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "C TX", FreqStart: 554.1m, FreqEnd: 571.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{B30C99F9-D700-42b4-B87C-465FD48D8F3C}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "D TX", FreqStart: 572.1m, FreqEnd: 589.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{4E2B8597-E250-4b08-8712-62E668324507}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "E TX", FreqStart: 590.1m, FreqEnd: 607.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{C3D14B0E-DB35-48e7-A363-2D1854FF9CA0}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "F TX", FreqStart: 482.1m, FreqEnd: 499.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{A4D010F8-5F3F-42e4-B3ED-E3C046D3F29A}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "H TX", FreqStart: 500.1m, FreqEnd: 519.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{EF59AD20-739B-4bd2-AC06-6C524FC22F34}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "1 RX", FreqStart: 614.1m, FreqEnd: 631.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{78CFAD5A-6F7D-4d7c-AF6D-D0F9DC0EF30B}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "2 RX", FreqStart: 632.1m, FreqEnd: 649.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{69434D8C-F51B-4da2-AD85-E1B69AE3B45B}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "3 RX", FreqStart: 650.1m, FreqEnd: 667.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{B4C1930F-D730-485e-8ACE-43767BE0291E}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "4 RX", FreqStart: 668.1m, FreqEnd: 685.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{7B6A6FC5-C426-41bf-8B4D-33E25E5C5F14}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "5 RX", FreqStart: 686.1m, FreqEnd: 703.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{F58AD0BA-C03D-4122-A94E-68277C293A8F}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-80n", Range: "6 RX", FreqStart: 704.1m, FreqEnd: 721.9m, FreqStep: 0.025m, Bandwidth: 0.099m, IM3: 0.0749m, IM3tx3: 0.049m, IM5: 0.049m, IsBasicEdition: true, Guid: "{C868B06D-94FC-460a-B1F0-53AE2197DBCA}");

            //800 Series
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "A TX", FreqStart: 518.1m, FreqEnd: 535.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{CFCD689D-9028-47b6-9CA5-851401E19FA1}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "B TX", FreqStart: 536.1m, FreqEnd: 553.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{99EFECE9-4812-414c-8BB9-3B3C032CB5C0}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "C TX", FreqStart: 554.1m, FreqEnd: 571.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{ADB3CC90-F495-4570-96B4-03D165A77946}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "E TX", FreqStart: 590.1m, FreqEnd: 607.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{80166B4F-F346-4617-AD64-071B77CC61DE}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "F TX", FreqStart: 482.1m, FreqEnd: 499.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{A01303AD-47BB-4944-A1FB-12B3779DE877}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "H TX", FreqStart: 500.1m, FreqEnd: 517.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{C4E842E5-E388-4813-9524-366E6C36DF94}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "1 RX", FreqStart: 614.1m, FreqEnd: 631.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{6D41621C-C126-4e3c-BF10-1DA7B30B9536}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "2 RX", FreqStart: 632.1m, FreqEnd: 649.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{C63E933E-1781-4c52-9E2D-59E869EDB8C4}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "3 RX", FreqStart: 650.1m, FreqEnd: 667.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{50F2EE51-8492-4dcb-A7D4-56BC038986FF}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "4 RX", FreqStart: 668.1m, FreqEnd: 685.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{6B40EB43-FEF2-4993-B733-E401233A5735}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "6 RX", FreqStart: 704.1m, FreqEnd: 721.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{9D7CA891-03FC-4bf8-965A-4A100002F42E}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "88 RX", FreqStart: 470.1m, FreqEnd: 487.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{2AA03322-762F-49e8-B11C-566560BE878F}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "G TX", FreqStart: 796.1m, FreqEnd: 813.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{EAF98512-EE87-4B0B-8BA2-B6D7AFD56662}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-800", Range: "9 RX", FreqStart: 844.1m, FreqEnd: 861.9m, FreqStep: 0.025m, Bandwidth: 0m, IM3: 0m, IM3tx3: 0m, IM5: 0m, IsBasicEdition: true, Guid: "{59FF2AFA-3632-4CFA-B20A-F1CA3CBFC6D8}");


            // 606 Series
            Create_BTR600_TX();
            // Transmit and receive are separate models with distinct ModelIDs and ranges "Z" and
            // "0".
            Create_BTR600_RX();

            // Original BTR Systems
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "F", FreqStart: 482m, FreqEnd: 500m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{D2A68C06-87DA-4673-A220-6328C9B30664}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "H", FreqStart: 500m, FreqEnd: 518m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{7B444089-E364-416d-AB06-05A15997C982}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "A", FreqStart: 518m, FreqEnd: 536m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{ED50DC2C-1EFA-4f50-B0F3-E36C38C5E7A5}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "B", FreqStart: 536m, FreqEnd: 554m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{5FE274A2-CE87-43b2-B853-0EAF5025CF11}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "C", FreqStart: 554m, FreqEnd: 572m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{AF973DCE-4292-4266-AB6D-1A413FD12AB1}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "D", FreqStart: 572m, FreqEnd: 590m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{94121A74-1535-4ae2-9807-864EDF0B1D80}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "E", FreqStart: 590m, FreqEnd: 607.9m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{B44138EB-B18E-4a66-8579-BE087F5A7814}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "1", FreqStart: 614.1m, FreqEnd: 632m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{F13C5895-D4BA-4b5a-AFD7-CB89FBC84817}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "2", FreqStart: 632m, FreqEnd: 650m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{0A00AF5C-20F5-4392-976F-643592A1CD34}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "3", FreqStart: 650m, FreqEnd: 668m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{BEB38730-1935-45e0-A0CE-B252C2BE015D}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "4", FreqStart: 668m, FreqEnd: 686m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{2C2994B5-8E20-40b2-93CD-C5C4D16D426D}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "5", FreqStart: 686m, FreqEnd: 704m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{26DE7691-FB93-42f3-985A-E9E6AC92196D}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "6", FreqStart: 704m, FreqEnd: 722m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{FE6E9FCD-76CC-45ec-AEB2-982C8B36DFC7}");
            Create_Linear_Model(Make: "Telex", Model: "BTR-1", Range: "7", FreqStart: 722m, FreqEnd: 746m, FreqStep: 0.025m, Bandwidth: 0.399m, IM3: 0.269m, IM3tx3: 0.199m, IM5: 0.199m, IsBasicEdition: false, Guid: "{6AAEB07C-C1DF-4418-887D-6A8331AE6FF2}");
        }

        /// <summary>
        /// Builds the BTR-600 transmit model directly, without the linear builder. It sets no range
        /// limits, no step and no isLinear flag, and calls no LoadPresets, so it starts with no
        /// generated preset list.
        /// </summary>
        public static void Create_BTR600_TX()
        {
            var Sys = new clsSystem()
            {
                Make = "Telex",
                Model = "BTR-600",
                Range = "Z",
                IsPrebuilt = true,
                IsBasicEdition = false,
                ModelID = new Guid("{F42634AF-64E0-4EF0-9566-8A4E20E8842B}"),
                Bandwidth = 0.399m,
                IM3 = 0.269m,
                IM3tx3 = 0.199m,
                IM5 = 0.199m
            };

            Program.PresetModels.add(ref Sys);
            Sys = null;
        }

        /// <summary>
        /// Same as the transmit builder except for Range "0" and its own ModelID, so both BTR-600
        /// entries stay separate in the collection.
        /// </summary>
        public static void Create_BTR600_RX()
        {
            var Sys = new clsSystem()
            {
                Make = "Telex",
                Model = "BTR-600",
                Range = "0",
                IsPrebuilt = true,
                IsBasicEdition = false,
                ModelID = new Guid("{A3442F7B-F4C4-40B3-8D78-8FE5B6DE776E}"),
                Bandwidth = 0.399m,
                IM3 = 0.269m,
                IM3tx3 = 0.199m,
                IM5 = 0.199m
            };

            Program.PresetModels.add(ref Sys);
            Sys = null;
        }
    }
}
