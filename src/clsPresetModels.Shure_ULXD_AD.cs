/*
 * Builds two prebuilt basic-edition Shure preset models. Each method creates a clsSystem with a
 * fixed range, step, bandwidth and intermodulation values. It then fills a preset array in 0.025
 * steps from the lower limit, jumping 6.25 after 607.875 so that stretch is left out. Finally it
 * loads the array into the model and adds the model to Program.PresetModels.
 */
using System;
using DevExpress.Utils;
using ICSharpCode.SharpZipLib;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region Basic Editions Preset Models

        private static void Shure_ULXD_J50()
        {
            decimal LowerRangeLimit = 572;

            clsSystem thePresetModel = new clsSystem { LowerRangeLimit = LowerRangeLimit, UpperRangeLimit = 636, FreqStep = 0.025M, Make = "Shure", Model = "ULXD4", Range = "J50", Bandwidth = 0.325M, IM3 = 0.074M, IM3tx3 = -1, IM5 = -1, IM7 = -1, ModelID = new System.Guid("{566D9A60-3C9A-4D08-A883-840063470F67}"), IsPrebuilt = true, IsBasicEdition = true };

            // The length takes the 6.2-wide gap off the span: (636 − 572 − 6.2) / 0.025 + 1 = 2313
            // slots, indices 0 to 2312.
            udtPresets[] thePresetFrequencies = new udtPresets[System.Convert.ToInt32(((thePresetModel.UpperRangeLimit - LowerRangeLimit) - 6.2M) / 0.025M) + 1];

            // Filling starts at index 1, so slot 0 keeps its default value, and index j holds step
            // j − 1.
            for (int j = 1; j <= thePresetFrequencies.GetUpperBound(0); j++)
            {
                thePresetFrequencies[j].Freq = LowerRangeLimit + (j - 1) * 0.025M;
                // Raising the local base at 607.875 (j = 1436) makes the next value 614.125 and
                // the last (j = 2312) exactly 636. The model's LowerRangeLimit was copied earlier
                // and stays 572.
                if ((thePresetFrequencies[j].Freq) == 607.875M)
                    LowerRangeLimit = LowerRangeLimit + 6.225M;
            }
            thePresetModel.LoadPresets(thePresetFrequencies);

            Program.PresetModels.add(ref thePresetModel);

            thePresetModel = null;


        }

        private static void Shure_AD_G57_US()
        {
            decimal LowerRangeLimit = 470.125M;

            clsSystem thePresetModel = new clsSystem { LowerRangeLimit = LowerRangeLimit, UpperRangeLimit = 615.875M, FreqStep = 0.025M, Make = "Shure", Model = "AD", Range = "G57 US", Bandwidth = 0.299M, IM3 = 0.074M, IM3tx3 = -1, IM5 = -1, IM7 = -1, ModelID = new System.Guid("{5E8C6409-05D5-4628-BC2C-5B7A6C6C61DB}"), IsPrebuilt = true, IsBasicEdition = true };

            // Same sizing: (615.875 − 470.125 − 6.2) / 0.025 + 1 = 5583 slots.
            udtPresets[] thePresetFrequencies = new udtPresets[System.Convert.ToInt32(((thePresetModel.UpperRangeLimit - LowerRangeLimit) - 6.2M) / 0.025M) + 1];

            for (int j = 1; j <= thePresetFrequencies.GetUpperBound(0); j++)
            {
                thePresetFrequencies[j].Freq = LowerRangeLimit + (j - 1) * 0.025M;
                // Here 607.875 falls at j = 5511, so the 71 later steps end exactly at 615.875.
                if ((thePresetFrequencies[j].Freq) == 607.875M)
                    LowerRangeLimit = LowerRangeLimit + 6.225M;
            }
            thePresetModel.LoadPresets(thePresetFrequencies);

            Program.PresetModels.add(ref thePresetModel);

            thePresetModel = null;
        }
        #endregion
    }
}
