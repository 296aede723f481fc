/*
 * Registers the built-in preset models for Quantum, Zaxcom and Micron. Each model is a clsSystem
 * handed to Program.PresetModels. Quantum Q5X blocks come from Quantum_QT256, which builds a
 * continuous 0.1 grid of 251 bank/channel entries. The QT5000 and Zaxcom blocks pass a start, end
 * and step to Create_Linear_Model. The Micron builder shown fills a fixed table of 100 labelled
 * frequencies. Each builder sets the range limits, step and a literal ModelID, then loads a preset
 * array indexed from 1 and adds the system to the shared collection.
 */
using System;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region Create Presets

        /// <summary>
        /// Each Q5X call covers a 25 MHz window and carries its own literal Guid, stored as the
        /// model's ModelID. The first four blocks start at 665 and step by 25, so they overlap the
        /// blocks that start on multiples of 25 below. For example, Block #0 (665-690) spans parts
        /// of Block 650 and Block 675.
        /// </summary>
        private static void Create_Quantum_Models()
        {
            Quantum_QT256((decimal)665, (decimal)690, "Quantum", "Q5X", "Block #0", new Guid("{FCBEE26A-0B59-4ABD-B21F-F70174EB727F}"));
            Quantum_QT256((decimal)690, (decimal)715, "Quantum", "Q5X", "Block #1", new Guid("{A66E1BCB-8E7B-4C98-85DF-3ACEC33AE7FD}"));
            Quantum_QT256((decimal)715, (decimal)740, "Quantum", "Q5X", "Block #2", new Guid("{0887A772-5A61-47DD-9066-37FD2E4E9FC6}"));
            Quantum_QT256((decimal)740, (decimal)765, "Quantum", "Q5X", "Block #3", new Guid("{82004395-B147-4418-B2C1-EF78D82EA2D1}"));

            // These blocks sit on multiples of 25, unlike the 665-based blocks above. Names such
            // as "Block 650" also appear in the QT5000 list, where they are told apart only by the
            // model name.
            Quantum_QT256((decimal)650, (decimal)675, "Quantum", "Q5X", "Block 650", new Guid("{EAC9820C-8AEA-411B-B959-0BD8AE0230AC}"));
            Quantum_QT256((decimal)675, (decimal)700, "Quantum", "Q5X", "Block 675", new Guid("{3C62F82C-1CA8-4E90-84CF-628A077353EF}"));
            Quantum_QT256((decimal)700, (decimal)725, "Quantum", "Q5X", "Block 700", new Guid("{30811D55-4688-49E7-84C9-9AB3E82DA56D}"));
            Quantum_QT256((decimal)725, (decimal)750, "Quantum", "Q5X", "Block 725", new Guid("{C0DEF941-4AF7-4C07-8D29-26A77F63F747}"));

            // After Block 725 the Q5X list continues at 800, so no Q5X block here covers 750-800.
            Quantum_QT256((decimal)800, (decimal)825, "Quantum", "Q5X", "Block 800", new Guid("{91129789-43DA-4358-861A-E38E855BB145}"));
            Quantum_QT256((decimal)825, (decimal)850, "Quantum", "Q5X", "Block 825", new Guid("{5C2C4EBC-BF45-4FFA-BD35-B573D36CA87C}"));

            // Each QT5000 end is the start plus 24.975, which is 999 steps of 0.025. The block
            // therefore stops one step before the next block's start (624.975 against 625), and
            // neighbouring blocks share no endpoint. The four numeric arguments after the step are
            // zero here, where the Zaxcom calls pass 0.499 and -1.
            Create_Linear_Model("Quantum", "QT5000", "Block 600", 600, 624.975m, 0.025m, 0, 0, 0, 0, true, "{28F57200-7DD0-4ACC-9AA8-FCBCE32AAB44}");
            Create_Linear_Model("Quantum", "QT5000", "Block 625", 625, 649.975m, 0.025m, 0, 0, 0, 0, true, "{D0876D8E-E869-465D-90B0-684A8ED1E234}");
            Create_Linear_Model("Quantum", "QT5000", "Block 650", 650, 674.975m, 0.025m, 0, 0, 0, 0, true, "{8A797535-B47E-4DB1-8582-47EEBABDDF55}");
            Create_Linear_Model("Quantum", "QT5000", "Block 675", 675, 699.975m, 0.025m, 0, 0, 0, 0, true, "{31B83B59-A6C5-4319-8090-7450E52D5F95}");
            Create_Linear_Model("Quantum", "QT5000", "Block 700", 700, 724.975m, 0.025m, 0, 0, 0, 0, true, "{15B9A19D-D275-4323-BE4C-C0FB9376E5A2}");
            Create_Linear_Model("Quantum", "QT5000", "Block 725", 725, 749.975m, 0.025m, 0, 0, 0, 0, true, "{0A3DC861-9BE8-4CCF-96FF-0E47D827F22A}");
            Create_Linear_Model("Quantum", "QT5000", "Block 750", 750, 774.975m, 0.025m, 0, 0, 0, 0, true, "{2E676A98-E696-405C-8F0B-AF9A45C4B940}");
            Create_Linear_Model("Quantum", "QT5000", "Block 775", 775, 799.975m, 0.025m, 0, 0, 0, 0, true, "{850F56D3-899D-4B22-825F-306D714032AF}");
            Create_Linear_Model("Quantum", "QT5000", "Block 800", 800, 824.975m, 0.025m, 0, 0, 0, 0, true, "{6F758217-4432-4D85-9FF4-72AE2D9599B7}");
            Create_Linear_Model("Quantum", "QT5000", "Block 825", 825, 849.975m, 0.025m, 0, 0, 0, 0, true, "{CB5FC2C4-AEA2-476D-AC6C-F7DD8AE3CD22}");
            Create_Linear_Model("Quantum", "QT5000", "Block 850", 850, 874.975m, 0.025m, 0, 0, 0, 0, true, "{84195D29-452F-43FE-AE5C-1EDF9DE07135}");
            Create_Linear_Model("Quantum", "QT5000", "Block 875", 875, 899.975m, 0.025m, 0, 0, 0, 0, true, "{74FD7FF7-A506-40BA-87DF-3FED404F7B00}");
            Create_Linear_Model("Quantum", "QT5000", "Block 900", 900, 924.975m, 0.025m, 0, 0, 0, 0, true, "{17248019-2321-48AC-BE8B-46015FE92480}");
            Create_Linear_Model("Quantum", "QT5000", "Block 925", 925, 949.975m, 0.025m, 0, 0, 0, 0, true, "{5FF3E8EC-700E-4C28-9751-0F06A1B58AAC}");

        }

        /// <summary>
        /// Builds one Q5X block of 251 presets, spaced 0.1 apart from FreqStart upward and labelled
        /// "Bank i, Ch j". Banks 1 to 15 hold 16 channels each and bank 16 holds 11. FreqStart is
        /// reassigned inside the loop, but decimal is passed by value, so the caller's value does
        /// not change.
        /// </summary>
        private static void Quantum_QT256(decimal FreqStart, decimal FreqEnd, string Make, string ModelName, string Range, Guid ModelID)
        {
            int j = 0;
            int i = 0;
            decimal Spacing = 0.1m;
            decimal Freq = 0;
            // The initializer runs before the loop, so LowerRangeLimit keeps the caller's original
            // start, not the value FreqStart holds after the banks are chained.
            clsSystem oSystem = new clsSystem()
            {
                LowerRangeLimit = FreqStart,
                UpperRangeLimit = FreqEnd,
                Make = Make,
                Model = ModelName,
                Range = Range,
                FreqStep = Spacing,
                ModelID = ModelID,
                IsPrebuilt = true,
                IsBasicEdition = true
            };

            // Slot 0 is never written. Fifteen full banks of 16 plus 11 channels in bank 16 give
            // 251 entries, filling indices 1 to 251 of the 252 slots exactly. Raising the channel
            // cutoff in bank 16 would index past the end of the array.
            udtPresets[] Presets = new udtPresets[252];
            // Runs across all banks without resetting, so it always points at the next free slot,
            // starting at 1.
            int Bankcount = 1;

            for (i = 1; i <= 16; i++)
            {
                for (j = 1; j <= 16; j++)
                {
                    // FreqStart holds the first frequency of the current bank. For a block
                    // starting at 665, bank 1 runs from 665.0 (Ch 1) to 666.5 (Ch 16).
                    Freq = FreqStart + ((j - 1) * Spacing);
                    Presets[Bankcount].Ch = string.Format("Bank {0}, Ch {1}", i, j);
                    Presets[Bankcount].Freq = Freq;
                    Bankcount += 1;

                    // break leaves only the inner loop. Because i is already 16, the outer loop
                    // ends after the line below runs. This cutoff at entry 251 makes the last
                    // frequency the start plus 250 × 0.1, which is 690.0 for a 665 start and
                    // equals FreqEnd.
                    if (i == 16 && j == 11)
                    {
                        break;
                    }
                }

                // Chains the banks so the grid stays continuous. Bank 2 of a 665 block starts at
                // 666.5 + 0.1 = 666.6. Entry k therefore sits at the original start plus (k - 1) ×
                // 0.1.
                FreqStart = Freq + Spacing;
            }

            // Passes the whole array, including the unwritten slot 0, in the same 1-based layout
            // the Micron builder uses.
            oSystem.LoadPresets(Presets);

            // The system is passed by ref and the local is then cleared. Every property, ModelID
            // included, must be set before this call.
            Program.PresetModels.add(ref oSystem);
            oSystem = null;
        }

        /// <summary>
        /// Every UHF Zaxcom block uses a 0.1 step with the same trailing arguments. Neighbouring
        /// ranges overlap, for example Block 20 (518-542) and Block 21 (536-572). Block 33 starts
        /// at 860, 18 above Block 32's end.
        /// </summary>
        private static void Create_Zaxcom_Models()
        {
            Create_Linear_Model("Zaxcom", "Standard", "Block 20", 518, 542, 0.1m, 0.499m, -1, -1, -1, true, "{FAFFF919-D030-4726-8631-F169FF77AC1A}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 21", 536, 572, 0.1m, 0.499m, -1, -1, -1, true, "{40B3DF54-80C7-42D6-9386-ED00A986DE9D}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 22", 560, 590, 0.1m, 0.499m, -1, -1, -1, true, "{4C505BE1-0363-46E6-ACDE-A97DE17F0E43}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 23", 590, 614, 0.1m, 0.499m, -1, -1, -1, true, "{1523E5E6-74BF-4EE2-876B-B5DA279ECFFC}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 24", 614, 644, 0.1m, 0.499m, -1, -1, -1, true, "{7F7CE208-CAEC-4951-B32F-95FAF56D86E0}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 25", 638, 668, 0.1m, 0.499m, -1, -1, -1, true, "{92B260DE-22F5-40D1-9420-97E055F6DD91}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 26", 662, 692, 0.1m, 0.499m, -1, -1 , -1, true, "{518987A8-0CAA-4FC4-8C64-3BF5884395E4}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 27", 686, 722, 0.1m, 0.499m, -1, -1, -1, true, "{47228956-71FD-4CA0-800B-E818C35A85AF}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 28", 722, 746, 0.1m, 0.499m, -1, -1, -1, true, "{68B38804-9A39-4BFC-B492-472753B2648F}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 29", 740, 770, 0.1m, 0.499m, -1, -1, -1, true, "{1815FC18-4FA1-445E-94D8-10B8CC636BF8}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 30", 764, 794, 0.1m, 0.499m, -1, -1, -1, true, "{6396DBC7-5BDF-478A-AE93-E8EFA4B5264C}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 31", 794, 818, 0.1m, 0.499m, -1, -1, -1, true, "{2AC4F0D8-7D76-43A6-9EB3-8B136531F184}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 32", 818, 842, 0.1m, 0.499m, -1, -1, -1, true, "{BE9BF75A-88B6-44FE-9413-AC9FD2E57991}");
            Create_Linear_Model("Zaxcom", "Standard", "Block 33", 860, 872, 0.1m, 0.499m, -1, -1, -1, true, "{A2AEC53D-8FA2-44D8-8052-6F1F1178CE5A}");


            // The 2.4 GHz entry uses a step of 1 and 1.999 where the UHF blocks use 0.1 and 0.499.
            // Block .5 (512-614) and Block .6 (596-698) overlap between 596 and 614.
            Create_Linear_Model("Zaxcom", "TRX Series", "2.4 GHz", 2403, 2475, 1, 1.999m, -1, -1, -1, true, "{486835F9-3AA4-4926-A374-0635A1A694F8}");
            Create_Linear_Model("Zaxcom", "TRX Series", "Block .5", 512, 614, 0.1m, 0.499m, -1, -1, -1, true, "{7FF00484-0671-4F88-9A7F-16552553B7AD}");
            Create_Linear_Model("Zaxcom", "TRX Series", "Block .6", 596, 698, 0.1m, 0.499m, -1, -1, -1, true, "{054AE510-0B63-4652-AE3D-8D5E32B76EE7}");

        }

        /// <summary>
        /// Runs the seven Micron builders in a fixed order. Each one builds and registers its own
        /// system with its own ModelID.
        /// </summary>
        private static void Create_Micron_Models()
        {
            Micron_TX700_656_680();
            Micron_TX700_606_638();
            Micron_TX700_606_630();
            Micron_EX100_606_630();
            Micron_EX100_606_614();
            Micron_EX100_606_638();
            Micron_EX100_656_688();
        }

        /// <summary>
        /// Registers the TX700 "656-680" model from a hand-entered table, not from a generated
        /// grid. Every frequency in it is a multiple of 0.025, which matches FreqStep.
        /// </summary>
        private static void Micron_TX700_656_680()
        {
            // Both range limits are literal values, not derived from the table. The table itself
            // runs from 656.125 up to 679.825.
            clsSystem oSystem = new clsSystem()
            {
                LowerRangeLimit = 656.125m,
                UpperRangeLimit = 699.325m,
                FreqStep = 0.025m,
                Make = "Micron",
                Model = "TX700",
                Range = "656-680",
                ModelID = new Guid("{bc621112-139d-4776-b721-59effabd9977}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };

            // Slot 0 is left unwritten. Labels "g/c", with g and c from 0 to 9, sit at index g ×
            // 10 + c + 1, so "3/4" is at index 35.
            udtPresets[] Presets = new udtPresets[101];
            // For channels 0 to 7, groups 0 to 3 repeat one pattern shifted by 6 MHz per group:
            // 0/0 is 656.125, 1/0 is 662.125, 2/0 is 668.125 and 3/0 is 674.125. Channels 8 and 9
            // do not follow this pattern. Within a group the frequencies are not in ascending
            // order.
            Presets[1].Ch = "0/0";
            Presets[1].Freq = 656.125m;
            Presets[2].Ch = "0/1";
            Presets[2].Freq = 657.925m;
            Presets[3].Ch = "0/2";
            Presets[3].Freq = 658.3m;
            Presets[4].Ch = "0/3";
            Presets[4].Freq = 658.9m;
            Presets[5].Ch = "0/4";
            Presets[5].Freq = 661.825m;
            Presets[6].Ch = "0/5";
            Presets[6].Freq = 658.675m;
            Presets[7].Ch = "0/6";
            Presets[7].Freq = 659.325m;
            Presets[8].Ch = "0/7";
            Presets[8].Freq = 657.375m;
            Presets[9].Ch = "0/8";
            Presets[9].Freq = 658.7m;
            // 664.7 also appears as 8/5, so one frequency can have two labels. Likewise 670.7
            // appears as 1/8 and 9/0, and 676.7 as 1/9 and 9/5. Anything that looks presets up by
            // frequency cannot assume each one is unique.
            Presets[10].Ch = "0/9";
            Presets[10].Freq = 664.7m;
            Presets[11].Ch = "1/0";
            Presets[11].Freq = 662.125m;
            Presets[12].Ch = "1/1";
            Presets[12].Freq = 663.925m;
            Presets[13].Ch = "1/2";
            Presets[13].Freq = 664.3m;
            Presets[14].Ch = "1/3";
            Presets[14].Freq = 664.9m;
            Presets[15].Ch = "1/4";
            Presets[15].Freq = 667.825m;
            Presets[16].Ch = "1/5";
            Presets[16].Freq = 662.675m;
            Presets[17].Ch = "1/6";
            Presets[17].Freq = 665.325m;
            Presets[18].Ch = "1/7";
            Presets[18].Freq = 663.375m;
            Presets[19].Ch = "1/8";
            Presets[19].Freq = 670.7m;
            Presets[20].Ch = "1/9";
            Presets[20].Freq = 676.7m;
            Presets[21].Ch = "2/0";
            Presets[21].Freq = 668.125m;
            Presets[22].Ch = "2/1";
            Presets[22].Freq = 669.925m;
            Presets[23].Ch = "2/2";
            Presets[23].Freq = 670.3m;
            Presets[24].Ch = "2/3";
            Presets[24].Freq = 670.9m;
            Presets[25].Ch = "2/4";
            Presets[25].Freq = 673.825m;
            Presets[26].Ch = "2/5";
            Presets[26].Freq = 668.675m;
            Presets[27].Ch = "2/6";
            Presets[27].Freq = 671.325m;
            Presets[28].Ch = "2/7";
            Presets[28].Freq = 669.375m;
            Presets[29].Ch = "2/8";
            Presets[29].Freq = 659.575m;
            Presets[30].Ch = "2/9";
            Presets[30].Freq = 665.575m;
            Presets[31].Ch = "3/0";
            Presets[31].Freq = 674.125m;
            Presets[32].Ch = "3/1";
            Presets[32].Freq = 675.925m;
            Presets[33].Ch = "3/2";
            Presets[33].Freq = 676.3m;
            Presets[34].Ch = "3/3";
            Presets[34].Freq = 676.9m;
            Presets[35].Ch = "3/4";
            Presets[35].Freq = 679.825m;
            Presets[36].Ch = "3/5";
            Presets[36].Freq = 674.675m;
            Presets[37].Ch = "3/6";
            Presets[37].Freq = 677.325m;
            Presets[38].Ch = "3/7";
            Presets[38].Freq = 675.375m;
            Presets[39].Ch = "3/8";
            Presets[39].Freq = 671.575m;
            Presets[40].Ch = "3/9";
            Presets[40].Freq = 677.575m;
            // Groups 4 to 7 repeat a second pattern, again 6 MHz apart per group for channels 0 to
            // 6: 4/0 is 656.45, 5/0 is 662.45, 6/0 is 668.45 and 7/0 is 674.45.
            Presets[41].Ch = "4/0";
            Presets[41].Freq = 656.45m;
            Presets[42].Ch = "4/1";
            Presets[42].Freq = 656.975m;
            Presets[43].Ch = "4/2";
            Presets[43].Freq = 657.675m;
            Presets[44].Ch = "4/3";
            Presets[44].Freq = 658.15m;
            Presets[45].Ch = "4/4";
            Presets[45].Freq = 660.65m;
            Presets[46].Ch = "4/5";
            Presets[46].Freq = 661.075m;
            Presets[47].Ch = "4/6";
            Presets[47].Freq = 661.675m;
            Presets[48].Ch = "4/7";
            Presets[48].Freq = 659.775m;
            Presets[49].Ch = "4/8";
            Presets[49].Freq = 665.775m;
            Presets[50].Ch = "4/9";
            Presets[50].Freq = 671.775m;
            Presets[51].Ch = "5/0";
            Presets[51].Freq = 662.45m;
            Presets[52].Ch = "5/1";
            Presets[52].Freq = 662.975m;
            Presets[53].Ch = "5/2";
            Presets[53].Freq = 663.675m;
            Presets[54].Ch = "5/3";
            Presets[54].Freq = 664.15m;
            Presets[55].Ch = "5/4";
            Presets[55].Freq = 666.65m;
            Presets[56].Ch = "5/5";
            Presets[56].Freq = 667.075m;
            Presets[57].Ch = "5/6";
            Presets[57].Freq = 667.675m;
            Presets[58].Ch = "5/7";
            Presets[58].Freq = 677.775m;
            Presets[59].Ch = "5/8";
            Presets[59].Freq = 660.3m;
            Presets[60].Ch = "5/9";
            Presets[60].Freq = 666.3m;
            Presets[61].Ch = "6/0";
            Presets[61].Freq = 668.45m;
            Presets[62].Ch = "6/1";
            Presets[62].Freq = 668.975m;
            Presets[63].Ch = "6/2";
            Presets[63].Freq = 669.675m;
            Presets[64].Ch = "6/3";
            Presets[64].Freq = 670.15m;
            Presets[65].Ch = "6/4";
            Presets[65].Freq = 672.65m;
            Presets[66].Ch = "6/5";
            Presets[66].Freq = 673.075m;
            Presets[67].Ch = "6/6";
            Presets[67].Freq = 673.675m;
            Presets[68].Ch = "6/7";
            Presets[68].Freq = 672.3m;
            Presets[69].Ch = "6/8";
            Presets[69].Freq = 678.3m;
            Presets[70].Ch = "6/9";
            Presets[70].Freq = 661.375m;
            Presets[71].Ch = "7/0";
            Presets[71].Freq = 674.45m;
            Presets[72].Ch = "7/1";
            Presets[72].Freq = 674.975m;
            Presets[73].Ch = "7/2";
            Presets[73].Freq = 675.675m;
            Presets[74].Ch = "7/3";
            Presets[74].Freq = 676.15m;
            Presets[75].Ch = "7/4";
            Presets[75].Freq = 678.65m;
            Presets[76].Ch = "7/5";
            Presets[76].Freq = 679.075m;
            Presets[77].Ch = "7/6";
            Presets[77].Freq = 679.675m;
            Presets[78].Ch = "7/7";
            Presets[78].Freq = 667.375m;
            Presets[79].Ch = "7/8";
            Presets[79].Freq = 673.375m;
            Presets[80].Ch = "7/9";
            Presets[80].Freq = 679.375m;
            // Groups 8 and 9 follow no group-wide offset, though 8/0 to 8/2 rise by 6 MHz each
            // (662.75, 668.75, 674.75). These are fixed entries, so a change to any one of them
            // affects only that label.
            Presets[81].Ch = "8/0";
            Presets[81].Freq = 662.75m;
            Presets[82].Ch = "8/1";
            Presets[82].Freq = 668.75m;
            Presets[83].Ch = "8/2";
            Presets[83].Freq = 674.75m;
            Presets[84].Ch = "8/3";
            Presets[84].Freq = 663.2m;
            Presets[85].Ch = "8/4";
            Presets[85].Freq = 663.9m;
            Presets[86].Ch = "8/5";
            Presets[86].Freq = 664.7m;
            Presets[87].Ch = "8/6";
            Presets[87].Freq = 664.875m;
            Presets[88].Ch = "8/7";
            Presets[88].Freq = 669.2m;
            Presets[89].Ch = "8/8";
            Presets[89].Freq = 669.9m;
            Presets[90].Ch = "8/9";
            Presets[90].Freq = 670.5m;
            Presets[91].Ch = "9/0";
            Presets[91].Freq = 670.7m;
            Presets[92].Ch = "9/1";
            Presets[92].Freq = 670.9m;
            Presets[93].Ch = "9/2";
            Presets[93].Freq = 675.2m;
            Presets[94].Ch = "9/3";
            Presets[94].Freq = 675.9m;
            Presets[95].Ch = "9/4";
            Presets[95].Freq = 676.5m;
            Presets[96].Ch = "9/5";
            Presets[96].Freq = 676.7m;
            Presets[97].Ch = "9/6";
            Presets[97].Freq = 676.9m;
            Presets[98].Ch = "9/7";
            Presets[98].Freq = 677.1m;
            Presets[99].Ch = "9/8";
            Presets[99].Freq = 678.1m;
            Presets[100].Ch = "9/9";
            Presets[100].Freq = 678.875m;

            // The table is handed over with all 100 labelled slots filled. Changing the array size
            // would require renumbering every label index above.
            oSystem.LoadPresets(Presets);

            // As with the Quantum blocks, the system is passed by ref and the local is then
            // cleared. All properties must be set before this call.
            Program.PresetModels.add(ref oSystem);
            oSystem = null;
        }
        #endregion
    }
}
