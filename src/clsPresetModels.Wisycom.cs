/*
 * Builds the prebuilt MRK960 "US Unlocked" model from a 470.075 to 639.975 range with a 0.025
 * step. It fills a preset table with frequencies that skip one gap, loads the table into the model
 * and registers the model with Program.PresetModels.
 */
using System;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        private static void Wisycom_960_US_Unlocked()
        {
            System.Decimal lowLimit = new decimal(470075, 0, 0, false, 3);
            var modelUs = new clsSystem
            {
                LowerRangeLimit = lowLimit,
                UpperRangeLimit = new decimal(639975, 0, 0, false, 3),
                Bandwidth = new decimal(25, 0, 0, false, 3),
                Make = "Wisycom",
                Model = "MRK960",
                Range = "US Unlocked",
                ModelID = new Guid("{211D4994-D8B4-446B-991B-EB1D3DE63A69}"),
                IsBasicEdition = false,
                IsPrebuilt = true
            };
            // Length is (639.975 - 470.075) / 0.025 - 240 - 3 = 6796 - 243 = 6553 slots.
            udtPresets[] presetsUs = new udtPresets[Convert.ToInt32((new decimal(639975, 0, 0, false, 3) - lowLimit) / new decimal(25, 0, 0, false, 3) - new decimal(240)) - 3];
            // 10 banks of 24 channels (240) + 2 guard channels.
            decimal tempVal = default(decimal);
            for (int i = 1, loopTo = presetsUs.GetUpperBound(0); i <= loopTo; i++)
            {
                // Tests the previous frequency. Slot 5515 holds 607.925, so the base shifts by
                // 6.125 and slot 5516 becomes 614.075 instead of 607.950. Frequencies only rise
                // after that, so the shift happens once.
                if (tempVal == new decimal(607925, 0, 0, false, 3))
                {
                    // Skips some channels we can't use (second guard channel after ch 37
                    lowLimit += new decimal(6125, 0, 0, false, 3);
                }

                // Derived from the index rather than added step by step, so the decimal values
                // never drift.
                tempVal = lowLimit + (i - 1) * new decimal(25, 0, 0, false, 3);
                presetsUs[i].Freq = tempVal;
            }

            // The presets are loaded before the model is added to the shared list.
            modelUs.LoadPresets(presetsUs);
            Program.PresetModels.add(ref modelUs);
            modelUs = null;
        }
    }
}
