/*
 * Builds the preset model for the Shure SLX R5 group plan and registers it with the program-wide
 * preset list. One private static method fills a clsSystem with the range limits, make, model,
 * range name, a fixed model ID and two flags. It then builds the group/channel frequency table and
 * hands it to the system through LoadPresets. Finally it passes the system by reference to
 * Program.PresetModels.add. The order matters: properties first, then presets, then registration.
 * The registered object should therefore be complete when add receives it.
 */
using System;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        /// Each call builds a new clsSystem and a new preset array from literals, so the result
        /// does not depend on any state held in the class. The only outside effect is the call to
        /// Program.PresetModels.add.
        /// </summary>
        private static void Shure_SLX_R5_Groups()
        {
            // The local is named System, which hides the System namespace inside this method, so a
            // fully qualified System.X written below would bind to this object. Guid and other
            // types still resolve through the using directive. The limits bracket the whole table:
            // the lowest entry is 800.525 and the highest is 819.8. Both fall inside 800.1 to
            // 819.9, so an entry added above 819.9 or below 800.1 would lie outside the stated
            // range. ModelID is parsed from a fixed literal, so the same identifier comes back on
            // every run.
            clsSystem System = new clsSystem()
            {
                LowerRangeLimit = 800.1m,
                UpperRangeLimit = 819.9m,
                Make = "Shure",
                Model = "SLX",
                Range = "R5 Groups",
                ModelID = Guid.Parse("{FF357197-7563-4A12-A2F8-EBBA53E0043D}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };

            // Entries run in ascending frequency order, not by group or channel label. A label
            // listing two pairs, such as "7/4, 14/1" at 806.15, marks one frequency shared by
            // several group/channel slots, so it appears once rather than as duplicate rows. The
            // first element is a default struct, so index 0 holds no label and a zero frequency
            // ahead of the real table.
            udtPresets[] Presets = new udtPresets[]
            {
            default(udtPresets),
            new udtPresets { Ch = "4/1", Freq = 800.525m },
            new udtPresets { Ch = "6/1", Freq = 800.6m },
            new udtPresets { Ch = "7/1", Freq = 800.65m },
            new udtPresets { Ch = "11/1", Freq = 800.9m },
            new udtPresets { Ch = "3/1", Freq = 800.95m },
            new udtPresets { Ch = "12/1", Freq = 801.2m },
            new udtPresets { Ch = "2/1", Freq = 801.225m },
            new udtPresets { Ch = "1/1", Freq = 801.25m },
            new udtPresets { Ch = "10/1", Freq = 801.4m },
            new udtPresets { Ch = "5/1", Freq = 801.475m },
            new udtPresets { Ch = "4/2", Freq = 801.925m },
            new udtPresets { Ch = "6/2", Freq = 802.05m },
            new udtPresets { Ch = "11/2", Freq = 802.1m },
            new udtPresets { Ch = "3/2", Freq = 802.95m },
            new udtPresets { Ch = "5/2", Freq = 803.025m },
            new udtPresets { Ch = "7/2", Freq = 803.125m },
            new udtPresets { Ch = "4/3", Freq = 803.65m },
            new udtPresets { Ch = "12/2", Freq = 803.8m },
            new udtPresets { Ch = "13/1", Freq = 803.85m },
            new udtPresets { Ch = "6/3", Freq = 804.275m },
            new udtPresets { Ch = "3/3", Freq = 804.325m },
            new udtPresets { Ch = "7/3", Freq = 804.45m },
            new udtPresets { Ch = "2/2", Freq = 804.8m },
            new udtPresets { Ch = "1/2", Freq = 804.825m },
            new udtPresets { Ch = "4/4", Freq = 804.85m },
            new udtPresets { Ch = "6/4", Freq = 805.75m },
            new udtPresets { Ch = "5/3", Freq = 805.8m },
            new udtPresets { Ch = "12/3", Freq = 805.9m },
            new udtPresets { Ch = "8/1", Freq = 806m},
            new udtPresets { Ch = "9/1", Freq = 806.025m },
            new udtPresets { Ch = "7/4, 14/1", Freq = 806.15m},
            new udtPresets { Ch = "11/3", Freq = 806.2m },
            new udtPresets { Ch = "3/4", Freq = 806.425m },
            new udtPresets { Ch = "6/5", Freq = 806.85m },
            new udtPresets { Ch = "2/3, 5/4", Freq = 806.95m },
            new udtPresets { Ch = "1/3", Freq = 806.975m },
            new udtPresets { Ch = "12/4, 13/2", Freq = 807m },
            new udtPresets { Ch = "8/2", Freq = 807.1m },
            new udtPresets { Ch = "7/5", Freq = 807.25m },
            new udtPresets { Ch = "4/5", Freq = 807.4m },
            new udtPresets { Ch = "9/2", Freq = 807.425m },
            new udtPresets { Ch = "3/5", Freq = 808.05m },
            new udtPresets { Ch = "10/2", Freq = 808.3m },
            new udtPresets { Ch = "8/3", Freq = 808.5m },
            new udtPresets { Ch = "4/6, 9/3", Freq = 808.525m },
            new udtPresets { Ch = "6/6", Freq = 808.55m },
            new udtPresets { Ch = "7/6", Freq = 808.725m },
            new udtPresets { Ch = "2/4", Freq = 808.775m },
            new udtPresets { Ch = "1/4", Freq = 808.8m },
            new udtPresets { Ch = "5/5", Freq = 809.125m },
            new udtPresets { Ch = "12/5", Freq = 809.2m },
            new udtPresets { Ch = "3/6", Freq = 809.275m },
            new udtPresets { Ch = "11/4", Freq = 809.3m },
            new udtPresets { Ch = "8/4", Freq = 809.6m },
            new udtPresets { Ch = "13/3", Freq = 809.7m },
            new udtPresets { Ch = "6/7", Freq = 809.875m },
            new udtPresets { Ch = "4/7", Freq = 810.275m },
            new udtPresets { Ch = "2/5", Freq = 810.3m },
            new udtPresets { Ch = "1/5", Freq = 810.325m },
            new udtPresets { Ch = "9/4", Freq = 810.4m },
            new udtPresets { Ch = "5/6", Freq = 810.575m },
            new udtPresets { Ch = "3/7", Freq = 810.8m },
            new udtPresets { Ch = "7/7", Freq = 810.95m },
            new udtPresets { Ch = "13/4", Freq = 811.05m },
            new udtPresets { Ch = "8/5", Freq = 811.475m },
            new udtPresets { Ch = "9/5", Freq = 811.5m },
            new udtPresets { Ch = "2/6", Freq = 811.525m },
            new udtPresets { Ch = "1/6, 4/8", Freq = 811.55m },
            new udtPresets { Ch = "14/2", Freq = 811.65m },
            new udtPresets { Ch = "12/6", Freq = 811.7m },
            new udtPresets { Ch = "5/7", Freq = 811.725m },
            new udtPresets { Ch = "6/8", Freq = 812.35m },
            new udtPresets { Ch = "7/8", Freq = 812.4m },
            new udtPresets { Ch = "8/6", Freq = 812.575m },
            new udtPresets { Ch = "3/8", Freq = 812.625m },
            new udtPresets { Ch = "9/6", Freq = 812.9m },
            new udtPresets { Ch = "2/7", Freq = 813.15m },
            new udtPresets { Ch = "1/7", Freq = 813.175m },
            new udtPresets { Ch = "6/9", Freq = 813.45m },
            new udtPresets { Ch = "7/9", Freq = 813.5m },
            new udtPresets { Ch = "4/9", Freq = 813.775m },
            new udtPresets { Ch = "5/8", Freq = 813.8m },
            new udtPresets { Ch = "13/5", Freq = 813.9m },
            new udtPresets { Ch = "8/7", Freq = 813.975m },
            new udtPresets { Ch = "9/7", Freq = 814m },
            new udtPresets { Ch = "11/5", Freq = 814.1m },
            new udtPresets { Ch = "14/3", Freq = 814.4m },
            new udtPresets { Ch = "3/9", Freq = 814.775m },
            new udtPresets { Ch = "2/8", Freq = 815.25m },
            new udtPresets { Ch = "1/8", Freq = 815.275m },
            new udtPresets { Ch = "11/6", Freq = 816.1m },
            new udtPresets { Ch = "10/3", Freq = 816.4m },
            new udtPresets { Ch = "13/6, 14/4", Freq = 816.5m },
            new udtPresets { Ch = "2/9", Freq = 816.625m },
            new udtPresets { Ch = "1/9", Freq = 816.65m },
            new udtPresets { Ch = "11/7", Freq = 817.2m },
            new udtPresets { Ch = "14/5", Freq = 817.45m },
            new udtPresets { Ch = "13/7", Freq = 817.6m },
            new udtPresets { Ch = "3/10", Freq = 818.35m },
            new udtPresets { Ch = "2/10", Freq = 818.625m },
            new udtPresets { Ch = "1/10", Freq = 818.65m },
            new udtPresets { Ch = "14/6", Freq = 819.3m },
            new udtPresets { Ch = "13/8", Freq = 819.5m },
            new udtPresets { Ch = "11/8", Freq = 819.6m },
            new udtPresets { Ch = "1/11", Freq = 819.75m },
            new udtPresets { Ch = "3/11", Freq = 819.775m },
            new udtPresets { Ch = "2/11", Freq = 819.8m }
            };

            // The whole array is passed, including the default entry at index 0, in the order
            // written. Any change to the table must happen before this call, because Presets is
            // not used again afterwards.
            System.LoadPresets(Presets);

            // The system is passed with ref, so add receives the variable itself and could
            // reassign it. This call runs only after LoadPresets, so the presets are already
            // attached when the object is registered.
            Program.PresetModels.add(ref System);
            // Clearing the local once add returns leaves this method holding no reference. From
            // here on, the system is reached only through whatever Program.PresetModels kept.
            System = null;
        }
    }
}
