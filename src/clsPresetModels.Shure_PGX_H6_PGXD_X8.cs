/*
 * Registers two built-in wireless-system models. Each one is a clsSystem with a frequency range,
 * make, model and range labels, a fixed GUID and flags, plus a table of channel presets. Both
 * methods follow the same order: build the model, build the preset array, pass it to LoadPresets,
 * then hand the model to Program.PresetModels. Neither method returns anything, so their only
 * effects go through those two calls.
 */
using System;


using System.Windows.Forms;



namespace DRALAVIA
{
	public partial class clsPresetModels
	{
		/// <summary>
		/// Builds the H6 range of the PGX model from a frequency-sorted table of channel presets in
		/// MHz, then registers it.
		/// </summary>
		private static void Shure_PGX_H6_Groups()
		{
			// The M suffix makes these decimal values, so 524.125 and 541.875 are stored exactly
			// as written. They equal the lowest and highest preset frequencies below, so the table
			// exactly spans the declared range.
			clsSystem model = new clsSystem{LowerRangeLimit = 524.125M, UpperRangeLimit = 541.875M, Make = "Shure", Model = "PGX", Range = "H6", ModelID = new System.Guid("{EEFFEAA9-6862-43DD-8868-DD3B27CA9491}"), IsPrebuilt = true, IsBasicEdition = true};
			// The first element is a default-constructed entry with no Ch or Freq set, so the
			// listed channels start at index 1. Entries are sorted by rising frequency, not by
			// channel number. A label such as "Ch 41, 92" names two channel numbers that share one
			// frequency, here 525.85.
			udtPresets[] presets = {new udtPresets(), new udtPresets{Ch = "Ch 81", Freq = 524.125M}, new udtPresets{Ch = "Ch 21", Freq = 524.175M}, new udtPresets{Ch = "Ch 31", Freq = 524.225M}, new udtPresets{Ch = "Ch 1", Freq = 524.25M}, new udtPresets{Ch = "Ch 11", Freq = 524.525M}, new udtPresets{Ch = "Ch 91", Freq = 524.65M}, new udtPresets{Ch = "Ch 71", Freq = 525.45M}, new udtPresets{Ch = "Ch 61", Freq = 525.5M}, new udtPresets{Ch = "Ch 82", Freq = 525.6M}, new udtPresets{Ch = "Ch 22", Freq = 525.65M}, new udtPresets{Ch = "Ch 32", Freq = 525.7M}, new udtPresets{Ch = "Ch 41, 92", Freq = 525.85M}, new udtPresets{Ch = "Ch 51", Freq = 525.925M}, new udtPresets{Ch = "Ch 83", Freq = 526.725M}, new udtPresets{Ch = "Ch 23", Freq = 526.775M}, new udtPresets{Ch = "Ch 33", Freq = 526.825M}, new udtPresets{Ch = "Ch 2", Freq = 527.35M}, new udtPresets{Ch = "Ch 12", Freq = 527.625M}, new udtPresets{Ch = "Ch 72", Freq = 527.75M}, new udtPresets{Ch = "Ch 62", Freq = 527.8M}, new udtPresets{Ch = "Ch 93", Freq = 527.95M}, new udtPresets{Ch = "Ch 84", Freq = 528.375M}, new udtPresets{Ch = "Ch 24", Freq = 528.425M}, new udtPresets{Ch = "Ch 34", Freq = 528.475M}, new udtPresets{Ch = "Ch 42", Freq = 528.6M}, new udtPresets{Ch = "Ch 52", Freq = 528.675M}, new udtPresets{Ch = "Ch 3", Freq = 529.425M}, new udtPresets{Ch = "Ch 85", Freq = 529.675M}, new udtPresets{Ch = "Ch 13", Freq = 529.7M}, new udtPresets{Ch = "Ch 25", Freq = 529.725M}, new udtPresets{Ch = "Ch 94", Freq = 529.75M}, new udtPresets{Ch = "Ch 35", Freq = 529.775M}, new udtPresets{Ch = "Ch 43", Freq = 530.3M}, new udtPresets{Ch = "Ch 53", Freq = 530.375M}, new udtPresets{Ch = "Ch 4", Freq = 530.9M}, new udtPresets{Ch = "Ch 14", Freq = 531.175M}, new udtPresets{Ch = "Ch 73", Freq = 531.65M}, new udtPresets{Ch = "Ch 44, 63", Freq = 531.7M}, new udtPresets{Ch = "Ch 54", Freq = 531.775M}, new udtPresets{Ch = "Ch 26", Freq = 532.175M}, new udtPresets{Ch = "Ch 36", Freq = 532.225M}, new udtPresets{Ch = "Ch 45", Freq = 532.8M}, new udtPresets{Ch = "Ch 55", Freq = 532.875M}, new udtPresets{Ch = "Ch 5", Freq = 533.275M}, new udtPresets{Ch = "Ch 15", Freq = 533.55M}, new udtPresets{Ch = "Ch 74", Freq = 533.775M}, new udtPresets{Ch = "Ch 64", Freq = 533.825M}, new udtPresets{Ch = "Ch 27", Freq = 534.3M}, new udtPresets{Ch = "Ch 37, 46", Freq = 534.35M}, new udtPresets{Ch = "Ch 56", Freq = 534.425M}, new udtPresets{Ch = "Ch 6", Freq = 535.05M}, new udtPresets{Ch = "Ch 16", Freq = 535.325M}, new udtPresets{Ch = "Ch 47", Freq = 535.6M}, new udtPresets{Ch = "Ch 57", Freq = 535.675M}, new udtPresets{Ch = "Ch 75", Freq = 536.225M}, new udtPresets{Ch = "Ch 86", Freq = 536.25M}, new udtPresets{Ch = "Ch 65", Freq = 536.275M}, new udtPresets{Ch = "Ch 95", Freq = 536.325M}, new udtPresets{Ch = "Ch 76", Freq = 537.525M}, new udtPresets{Ch = "Ch 66", Freq = 537.575M}, new udtPresets{Ch = "Ch 96", Freq = 537.625M}, new udtPresets{Ch = "Ch 87", Freq = 538.05M}, new udtPresets{Ch = "Ch 28", Freq = 538.2M}, new udtPresets{Ch = "Ch 38", Freq = 538.25M}, new udtPresets{Ch = "Ch 7", Freq = 538.3M}, new udtPresets{Ch = "Ch 17", Freq = 538.575M}, new udtPresets{Ch = "Ch 77", Freq = 539.175M}, new udtPresets{Ch = "Ch 48", Freq = 539.2M}, new udtPresets{Ch = "Ch 67", Freq = 539.225M}, new udtPresets{Ch = "Ch 58, 97", Freq = 539.275M}, new udtPresets{Ch = "Ch 8", Freq = 539.5M}, new udtPresets{Ch = "Ch 18", Freq = 539.775M}, new udtPresets{Ch = "Ch 88", Freq = 540.15M}, new udtPresets{Ch = "Ch 78", Freq = 540.3M}, new udtPresets{Ch = "Ch 68", Freq = 540.35M}, new udtPresets{Ch = "Ch 98", Freq = 540.4M}, new udtPresets{Ch = "Ch 29", Freq = 540.5M}, new udtPresets{Ch = "Ch 39", Freq = 540.55M}, new udtPresets{Ch = "Ch 9", Freq = 541.125M}, new udtPresets{Ch = "Ch 89", Freq = 541.35M}, new udtPresets{Ch = "Ch 19", Freq = 541.4M}, new udtPresets{Ch = "Ch 49", Freq = 541.525M}, new udtPresets{Ch = "Ch 59", Freq = 541.6M}, new udtPresets{Ch = "Ch 79", Freq = 541.775M}, new udtPresets{Ch = "Ch 69", Freq = 541.825M}, new udtPresets{Ch = "Ch 99", Freq = 541.875M}};
			// The presets are loaded before the model is registered, so the collection receives a
			// model that already carries its table.
			model.LoadPresets(presets);
			// The model is passed by ref, so add can read it and can also reassign this local
			// variable.
			Program.PresetModels.add(ref model);
			// Only the local reference is cleared, and only after add has returned. Any reference
			// that Program.PresetModels holds is unaffected.
			model = null;
		}
		/// <summary>
		/// Builds the X8 range of the PGXD model from a table of group/channel presets in MHz, then
		/// registers it.
		/// </summary>
		private static void Shure_PGXD_X8_Groups()
		{
			// LowerRangeLimit 902.75 equals the 3/1 preset. The highest preset, 6/4 at 927.25,
			// sits 0.5 below UpperRangeLimit 927.75.
			clsSystem model = new clsSystem{LowerRangeLimit = 902.75M, UpperRangeLimit = 927.75M, Make = "Shure", Model = "PGXD", Range = "X8", ModelID = new System.Guid("{BE1D81B5-A627-4496-8A0B-71257870A768}"), IsPrebuilt = true, IsBasicEdition = true};
			// As above, index 0 is an empty default entry. Labels read as group/channel and are
			// listed in label order, not frequency order. Within group 0, channels 2 to 9 rise in
			// steps of 2.55: 903, 905.55, 908.1 and so on up to 923.4. Channel 0/1 is 915.75,
			// which falls between 0/6 and 0/7 on that ladder.
			udtPresets[] presets = {new udtPresets(), new udtPresets{Ch = "0/1", Freq = 915.75M}, new udtPresets{Ch = "0/2", Freq = 903M}, new udtPresets{Ch = "0/3", Freq = 905.55M}, new udtPresets{Ch = "0/4", Freq = 908.1M}, new udtPresets{Ch = "0/5", Freq = 910.65M}, new udtPresets{Ch = "0/6", Freq = 913.2M}, new udtPresets{Ch = "0/7", Freq = 918.3M}, new udtPresets{Ch = "0/8", Freq = 920.85M}, new udtPresets{Ch = "0/9", Freq = 923.4M}, new udtPresets{Ch = "1/0", Freq = 903.85M}, new udtPresets{Ch = "1/1", Freq = 906.4M}, new udtPresets{Ch = "1/2", Freq = 908.95M}, new udtPresets{Ch = "1/3", Freq = 911.5M}, new udtPresets{Ch = "1/4", Freq = 914.05M}, new udtPresets{Ch = "1/5", Freq = 916.6M}, new udtPresets{Ch = "1/6", Freq = 919.15M}, new udtPresets{Ch = "1/7", Freq = 921.7M}, new udtPresets{Ch = "1/8", Freq = 924.25M}, new udtPresets{Ch = "1/9", Freq = 925.95M}, new udtPresets{Ch = "2/0", Freq = 904.7M}, new udtPresets{Ch = "2/1", Freq = 907.25M}, new udtPresets{Ch = "2/2", Freq = 909.8M}, new udtPresets{Ch = "2/3", Freq = 912.35M}, new udtPresets{Ch = "2/4", Freq = 914.9M}, new udtPresets{Ch = "2/5", Freq = 917.45M}, new udtPresets{Ch = "2/6", Freq = 920M}, new udtPresets{Ch = "2/7", Freq = 922.55M}, new udtPresets{Ch = "2/8", Freq = 925.1M}, new udtPresets{Ch = "2/9", Freq = 926.8M}, new udtPresets{Ch = "3/1", Freq = 902.75M}, new udtPresets{Ch = "3/2", Freq = 907.8M}, new udtPresets{Ch = "3/3", Freq = 915.9M}, new udtPresets{Ch = "3/4", Freq = 920.95M}, new udtPresets{Ch = "4/1", Freq = 904.85M}, new udtPresets{Ch = "4/2", Freq = 909.9M}, new udtPresets{Ch = "4/3", Freq = 918M}, new udtPresets{Ch = "4/4", Freq = 923.05M}, new udtPresets{Ch = "5/1", Freq = 906.95M}, new udtPresets{Ch = "5/2", Freq = 912M}, new udtPresets{Ch = "5/3", Freq = 920.1M}, new udtPresets{Ch = "5/4", Freq = 925.15M}, new udtPresets{Ch = "6/1", Freq = 909.05M}, new udtPresets{Ch = "6/2", Freq = 914.1M}, new udtPresets{Ch = "6/3", Freq = 922.2M}, new udtPresets{Ch = "6/4", Freq = 927.25M}, new udtPresets{Ch = "7/1", Freq = 902.875M}, new udtPresets{Ch = "7/2", Freq = 908.475M}, new udtPresets{Ch = "7/3", Freq = 916.75M}, new udtPresets{Ch = "7/4", Freq = 922.95M}, new udtPresets{Ch = "8/5", Freq = 927.1M}, new udtPresets{Ch = "8/1", Freq = 902.85M}, new udtPresets{Ch = "8/2", Freq = 907M}, new udtPresets{Ch = "8/3", Freq = 913.225M}, new udtPresets{Ch = "8/4", Freq = 921.55M}, new udtPresets{Ch = "8/5", Freq = 927.2M}, new udtPresets{Ch = "9/1", Freq = 903.8M}, new udtPresets{Ch = "9/2", Freq = 908.775M}, new udtPresets{Ch = "9/3", Freq = 916.825M}, new udtPresets{Ch = "9/4", Freq = 922.75M}, new udtPresets{Ch = "9/5", Freq = 926.925M}};
			// As in the H6 method, the table is attached before registration.
			model.LoadPresets(presets);
			// Uses the same ref-based registration as the H6 method.
			Program.PresetModels.add(ref model);
			// Clears only this method's local reference after registration.
			model = null;
		}
	}
}
