/*
 * Registers two prebuilt Shure PGX models, the L5 and J6 ranges, in the program's shared
 * Program.PresetModels collection. Each private static method builds one clsSystem with its
 * frequency limits, make, model, range, fixed ModelID and edition flags. It then fills a table of
 * channel-label and frequency pairs, hands the table to LoadPresets, and adds the finished system
 * to the collection. The two tables list the same 86 labels in the same order, with frequencies
 * ascending, and every J6 frequency is exactly 72 MHz below its L5 counterpart. Both methods leave
 * slot 0 of the table empty.
 */
using DRALAVIA;
using System;

namespace DRALAVIA
{
	public partial class clsPresetModels
	{
		/// <summary>
		/// Builds the L5 model and registers it. It uses a collection initializer for the table,
		/// while the J6 method fills a pre-sized array by index; both produce the same 87-slot
		/// layout.
		/// </summary>
		private static void Shure_PGX_L5_Groups()
		{
			// The limits equal the first and last preset frequencies, 644.125 and 661.875, so
			// every preset lies inside the range. The decimal literals keep three-place values
			// like 644.125 exact, so comparisons with the limits have no rounding error. The GUID
			// is a fixed literal that differs from the J6 one, which keeps the two models'
			// identities apart.
			clsSystem _sys = new clsSystem
			{
				LowerRangeLimit = 644.125m,
				UpperRangeLimit = 661.875m,
				Make = "Shure",
				Model = "PGX",
				Range = "L5",
				ModelID = new Guid("{AE9DB01D-96C8-469C-94EC-A29BC9045CBD}"),
				IsPrebuilt = true,
				IsBasicEdition = true
			};
			// Slot 0 is an explicit default entry, with a null Ch and a zero Freq, and the real
			// presets start at index 1, giving 87 elements for 86 entries. Frequencies run
			// strictly ascending from the lower to the upper limit. A new entry should keep that
			// order and should not replace slot 0.
			udtPresets[] _presets = new udtPresets[]
			{
				default(udtPresets),
				new udtPresets
				{
					Ch = "Ch 81",
					Freq = 644.125m
				},
				new udtPresets
				{
					Ch = "Ch 21",
					Freq = 644.175m
				},
				new udtPresets
				{
					Ch = "Ch 31",
					Freq = 644.225m
				},
				new udtPresets
				{
					Ch = "Ch 1",
					Freq = 644.25m
				},
				new udtPresets
				{
					Ch = "Ch 11",
					Freq = 644.525m
				},
				new udtPresets
				{
					Ch = "Ch 91",
					Freq = 644.65m
				},
				new udtPresets
				{
					Ch = "Ch 71",
					Freq = 645.45m
				},
				new udtPresets
				{
					Ch = "Ch 61",
					Freq = 645.5m
				},
				new udtPresets
				{
					Ch = "Ch 82",
					Freq = 645.6m
				},
				new udtPresets
				{
					Ch = "Ch 22",
					Freq = 645.65m
				},
				new udtPresets
				{
					Ch = "Ch 32",
					Freq = 645.7m
				},
				new udtPresets
				{
					Ch = "Ch 41, 92",
					Freq = 645.85m
				},
				new udtPresets
				{
					Ch = "Ch 51",
					Freq = 645.925m
				},
				new udtPresets
				{
					Ch = "Ch 83",
					Freq = 646.725m
				},
				new udtPresets
				{
					Ch = "Ch 23",
					Freq = 646.775m
				},
				new udtPresets
				{
					Ch = "Ch 33",
					Freq = 646.825m
				},
				new udtPresets
				{
					Ch = "Ch 2",
					Freq = 647.35m
				},
				new udtPresets
				{
					Ch = "Ch 12",
					Freq = 647.625m
				},
				new udtPresets
				{
					Ch = "Ch 72",
					Freq = 647.75m
				},
				new udtPresets
				{
					Ch = "Ch 62",
					Freq = 647.8m
				},
				new udtPresets
				{
					Ch = "Ch 93",
					Freq = 647.95m
				},
				new udtPresets
				{
					Ch = "Ch 84",
					Freq = 648.375m
				},
				new udtPresets
				{
					Ch = "Ch 24",
					Freq = 648.425m
				},
				new udtPresets
				{
					Ch = "Ch 34",
					Freq = 648.475m
				},
				new udtPresets
				{
					Ch = "Ch 42",
					Freq = 648.6m
				},
				new udtPresets
				{
					Ch = "Ch 52",
					Freq = 648.675m
				},
				new udtPresets
				{
					Ch = "Ch 3",
					Freq = 649.425m
				},
				new udtPresets
				{
					Ch = "Ch 85",
					Freq = 649.675m
				},
				new udtPresets
				{
					Ch = "Ch 13",
					Freq = 649.7m
				},
				new udtPresets
				{
					Ch = "Ch 25",
					Freq = 649.725m
				},
				new udtPresets
				{
					Ch = "Ch 94",
					Freq = 649.75m
				},
				new udtPresets
				{
					Ch = "Ch 35",
					Freq = 649.775m
				},
				new udtPresets
				{
					Ch = "Ch 43",
					Freq = 650.3m
				},
				new udtPresets
				{
					Ch = "Ch 53",
					Freq = 650.375m
				},
				new udtPresets
				{
					Ch = "Ch 4",
					Freq = 650.9m
				},
				new udtPresets
				{
					Ch = "Ch 14",
					Freq = 651.175m
				},
				new udtPresets
				{
					Ch = "Ch 73",
					Freq = 651.65m
				},
				new udtPresets
				{
					Ch = "Ch 44, 63",
					Freq = 651.7m
				},
				new udtPresets
				{
					Ch = "Ch 54",
					Freq = 651.775m
				},
				new udtPresets
				{
					Ch = "Ch 26",
					Freq = 652.175m
				},
				new udtPresets
				{
					Ch = "Ch 36",
					Freq = 652.225m
				},
				new udtPresets
				{
					Ch = "Ch 45",
					Freq = 652.8m
				},
				new udtPresets
				{
					Ch = "Ch 55",
					Freq = 652.875m
				},
				new udtPresets
				{
					Ch = "Ch 5",
					Freq = 653.275m
				},
				new udtPresets
				{
					Ch = "Ch 15",
					Freq = 653.55m
				},
				new udtPresets
				{
					Ch = "Ch 74",
					Freq = 653.775m
				},
				new udtPresets
				{
					Ch = "Ch 64",
					Freq = 653.825m
				},
				new udtPresets
				{
					Ch = "Ch 27",
					Freq = 654.3m
				},
				new udtPresets
				{
					Ch = "Ch 37, 46",
					Freq = 654.35m
				},
				new udtPresets
				{
					Ch = "Ch 56",
					Freq = 654.425m
				},
				new udtPresets
				{
					Ch = "Ch 6",
					Freq = 655.05m
				},
				new udtPresets
				{
					Ch = "Ch 16",
					Freq = 655.325m
				},
				new udtPresets
				{
					Ch = "Ch 47",
					Freq = 655.6m
				},
				new udtPresets
				{
					Ch = "Ch 57",
					Freq = 655.675m
				},
				new udtPresets
				{
					Ch = "Ch 75",
					Freq = 656.225m
				},
				new udtPresets
				{
					Ch = "Ch 86",
					Freq = 656.25m
				},
				new udtPresets
				{
					Ch = "Ch 65",
					Freq = 656.275m
				},
				new udtPresets
				{
					Ch = "Ch 95",
					Freq = 656.325m
				},
				new udtPresets
				{
					Ch = "Ch 76",
					Freq = 657.525m
				},
				new udtPresets
				{
					Ch = "Ch 66",
					Freq = 657.575m
				},
				new udtPresets
				{
					Ch = "Ch 96",
					Freq = 657.625m
				},
				new udtPresets
				{
					Ch = "Ch 87",
					Freq = 658.05m
				},
				new udtPresets
				{
					Ch = "Ch 28",
					Freq = 658.2m
				},
				new udtPresets
				{
					Ch = "Ch 38",
					Freq = 658.25m
				},
				new udtPresets
				{
					Ch = "Ch 7",
					Freq = 658.3m
				},
				new udtPresets
				{
					Ch = "Ch 17",
					Freq = 658.575m
				},
				new udtPresets
				{
					Ch = "Ch 77",
					Freq = 659.175m
				},
				new udtPresets
				{
					Ch = "Ch 48",
					Freq = 659.2m
				},
				new udtPresets
				{
					Ch = "Ch 67",
					Freq = 659.225m
				},
				new udtPresets
				{
					Ch = "Ch 58, 97",
					Freq = 659.275m
				},
				new udtPresets
				{
					Ch = "Ch 8",
					Freq = 659.5m
				},
				new udtPresets
				{
					Ch = "Ch 18",
					Freq = 659.775m
				},
				new udtPresets
				{
					Ch = "Ch 88",
					Freq = 660.15m
				},
				new udtPresets
				{
					Ch = "Ch 78",
					Freq = 660.3m
				},
				new udtPresets
				{
					Ch = "Ch 68",
					Freq = 660.35m
				},
				new udtPresets
				{
					Ch = "Ch 98",
					Freq = 660.4m
				},
				new udtPresets
				{
					Ch = "Ch 29",
					Freq = 660.5m
				},
				new udtPresets
				{
					Ch = "Ch 39",
					Freq = 660.55m
				},
				new udtPresets
				{
					Ch = "Ch 9",
					Freq = 661.125m
				},
				new udtPresets
				{
					Ch = "Ch 89",
					Freq = 661.35m
				},
				new udtPresets
				{
					Ch = "Ch 19",
					Freq = 661.4m
				},
				new udtPresets
				{
					Ch = "Ch 49",
					Freq = 661.525m
				},
				new udtPresets
				{
					Ch = "Ch 59",
					Freq = 661.6m
				},
				new udtPresets
				{
					Ch = "Ch 79",
					Freq = 661.775m
				},
				new udtPresets
				{
					Ch = "Ch 69",
					Freq = 661.825m
				},
				new udtPresets
				{
					Ch = "Ch 99",
					Freq = 661.875m
				}
			};
			// The presets are loaded into the system before it is handed to the collection, so it
			// enters the collection already complete.
			_sys.LoadPresets(_presets);
			// add receives the variable by ref, so the call can reassign _sys. Nothing after this
			// line reads it except the clearing below.
			Program.PresetModels.add(ref _sys);
			// Clears only this method's local reference after the handover. The object itself
			// stays wherever add placed it.
			_sys = null;
		}

		/// <summary>
		/// Builds the J6 model and registers it. Its steps and table layout match the L5 method,
		/// but the table is written slot by slot into a pre-sized array.
		/// </summary>
		private static void Shure_PGX_J6_Groups()
		{
			// The limits again equal the table's first and last frequencies, 572.125 and 589.875.
			// Each is 72 MHz below the matching L5 limit, 644.125 and 661.875.
			clsSystem system = new clsSystem
			{
				LowerRangeLimit = 572.125m,
				UpperRangeLimit = 589.875m,
				Make = "Shure",
				Model = "PGX",
				Range = "J6",
				ModelID = new Guid("{35865006-29C4-49EE-8E0A-99AF72D43409}"),
				IsPrebuilt = true,
				IsBasicEdition = true
			};
			// udtPresets is a value type, since its fields are assigned in place on fresh slots
			// without any new. The new array therefore already holds 87 default entries. Size 87
			// covers slot 0 plus indexes 1 to 86. Adding a preset at index 87 would throw
			// IndexOutOfRangeException unless the size grows too. Any index left unassigned stays
			// as a default entry with a null label and a zero frequency.
			udtPresets[] udtPresetsArray = new udtPresets[87];
			// Index 0 is never assigned, which reproduces the default first slot of the L5 table.
			// Ch 81 at 572.125 is the lowest preset, matching L5's Ch 81 at 644.125 minus 72.
			udtPresetsArray[1].Ch = "Ch 81";
			udtPresetsArray[1].Freq = 572.125m;
			udtPresetsArray[2].Ch = "Ch 21";
			udtPresetsArray[2].Freq = 572.175m;
			udtPresetsArray[3].Ch = "Ch 31";
			udtPresetsArray[3].Freq = 572.225m;
			udtPresetsArray[4].Ch = "Ch 1";
			udtPresetsArray[4].Freq = 572.25m;
			udtPresetsArray[5].Ch = "Ch 11";
			udtPresetsArray[5].Freq = 572.525m;
			udtPresetsArray[6].Ch = "Ch 91";
			udtPresetsArray[6].Freq = 572.65m;
			udtPresetsArray[7].Ch = "Ch 71";
			udtPresetsArray[7].Freq = 573.45m;
			udtPresetsArray[8].Ch = "Ch 61";
			udtPresetsArray[8].Freq = 573.5m;
			udtPresetsArray[9].Ch = "Ch 82";
			udtPresetsArray[9].Freq = 573.6m;
			udtPresetsArray[10].Ch = "Ch 22";
			udtPresetsArray[10].Freq = 573.65m;
			udtPresetsArray[11].Ch = "Ch 32";
			udtPresetsArray[11].Freq = 573.7m;
			// A label such as "Ch 41, 92" puts two channel numbers on one entry with a single
			// frequency. The table therefore has 86 frequencies but covers more channel numbers
			// than that. The same combined label appears at the same position in the L5 table.
			udtPresetsArray[12].Ch = "Ch 41, 92";
			udtPresetsArray[12].Freq = 573.85m;
			udtPresetsArray[13].Ch = "Ch 51";
			udtPresetsArray[13].Freq = 573.925m;
			udtPresetsArray[14].Ch = "Ch 83";
			udtPresetsArray[14].Freq = 574.725m;
			udtPresetsArray[15].Ch = "Ch 23";
			udtPresetsArray[15].Freq = 574.775m;
			udtPresetsArray[16].Ch = "Ch 33";
			udtPresetsArray[16].Freq = 574.825m;
			udtPresetsArray[17].Ch = "Ch 2";
			udtPresetsArray[17].Freq = 575.35m;
			udtPresetsArray[18].Ch = "Ch 12";
			udtPresetsArray[18].Freq = 575.625m;
			udtPresetsArray[19].Ch = "Ch 72";
			udtPresetsArray[19].Freq = 575.75m;
			udtPresetsArray[20].Ch = "Ch 62";
			udtPresetsArray[20].Freq = 575.8m;
			udtPresetsArray[21].Ch = "Ch 93";
			udtPresetsArray[21].Freq = 575.95m;
			udtPresetsArray[22].Ch = "Ch 84";
			udtPresetsArray[22].Freq = 576.375m;
			udtPresetsArray[23].Ch = "Ch 24";
			udtPresetsArray[23].Freq = 576.425m;
			udtPresetsArray[24].Ch = "Ch 34";
			udtPresetsArray[24].Freq = 576.475m;
			udtPresetsArray[25].Ch = "Ch 42";
			udtPresetsArray[25].Freq = 576.6m;
			udtPresetsArray[26].Ch = "Ch 52";
			udtPresetsArray[26].Freq = 576.675m;
			udtPresetsArray[27].Ch = "Ch 3";
			udtPresetsArray[27].Freq = 577.425m;
			udtPresetsArray[28].Ch = "Ch 85";
			udtPresetsArray[28].Freq = 577.675m;
			udtPresetsArray[29].Ch = "Ch 13";
			udtPresetsArray[29].Freq = 577.7m;
			udtPresetsArray[30].Ch = "Ch 25";
			udtPresetsArray[30].Freq = 577.725m;
			udtPresetsArray[31].Ch = "Ch 94";
			udtPresetsArray[31].Freq = 577.75m;
			udtPresetsArray[32].Ch = "Ch 35";
			udtPresetsArray[32].Freq = 577.775m;
			udtPresetsArray[33].Ch = "Ch 43";
			udtPresetsArray[33].Freq = 578.3m;
			udtPresetsArray[34].Ch = "Ch 53";
			udtPresetsArray[34].Freq = 578.375m;
			udtPresetsArray[35].Ch = "Ch 4";
			udtPresetsArray[35].Freq = 578.9m;
			udtPresetsArray[36].Ch = "Ch 14";
			udtPresetsArray[36].Freq = 579.175m;
			udtPresetsArray[37].Ch = "Ch 73";
			udtPresetsArray[37].Freq = 579.65m;
			// Another combined label, "Ch 44, 63", at 579.7. The L5 table holds the same label at
			// 651.7, since 579.7 + 72 = 651.7.
			udtPresetsArray[38].Ch = "Ch 44, 63";
			udtPresetsArray[38].Freq = 579.7m;
			udtPresetsArray[39].Ch = "Ch 54";
			udtPresetsArray[39].Freq = 579.775m;
			udtPresetsArray[40].Ch = "Ch 26";
			udtPresetsArray[40].Freq = 580.175m;
			udtPresetsArray[41].Ch = "Ch 36";
			udtPresetsArray[41].Freq = 580.225m;
			udtPresetsArray[42].Ch = "Ch 45";
			udtPresetsArray[42].Freq = 580.8m;
			udtPresetsArray[43].Ch = "Ch 55";
			udtPresetsArray[43].Freq = 580.875m;
			udtPresetsArray[44].Ch = "Ch 5";
			udtPresetsArray[44].Freq = 581.275m;
			udtPresetsArray[45].Ch = "Ch 15";
			udtPresetsArray[45].Freq = 581.55m;
			udtPresetsArray[46].Ch = "Ch 74";
			udtPresetsArray[46].Freq = 581.775m;
			udtPresetsArray[47].Ch = "Ch 64";
			udtPresetsArray[47].Freq = 581.825m;
			udtPresetsArray[48].Ch = "Ch 27";
			udtPresetsArray[48].Freq = 582.3m;
			// "Ch 37, 46" shares 582.35 here and 654.35 in the L5 table. The pair keeps its
			// position in both tables, so index 49 lines up across the two models.
			udtPresetsArray[49].Ch = "Ch 37, 46";
			udtPresetsArray[49].Freq = 582.35m;
			udtPresetsArray[50].Ch = "Ch 56";
			udtPresetsArray[50].Freq = 582.425m;
			udtPresetsArray[51].Ch = "Ch 6";
			udtPresetsArray[51].Freq = 583.05m;
			udtPresetsArray[52].Ch = "Ch 16";
			udtPresetsArray[52].Freq = 583.325m;
			udtPresetsArray[53].Ch = "Ch 47";
			udtPresetsArray[53].Freq = 583.6m;
			udtPresetsArray[54].Ch = "Ch 57";
			udtPresetsArray[54].Freq = 583.675m;
			udtPresetsArray[55].Ch = "Ch 75";
			udtPresetsArray[55].Freq = 584.225m;
			udtPresetsArray[56].Ch = "Ch 86";
			udtPresetsArray[56].Freq = 584.25m;
			udtPresetsArray[57].Ch = "Ch 65";
			udtPresetsArray[57].Freq = 584.275m;
			udtPresetsArray[58].Ch = "Ch 95";
			udtPresetsArray[58].Freq = 584.325m;
			udtPresetsArray[59].Ch = "Ch 76";
			udtPresetsArray[59].Freq = 585.525m;
			udtPresetsArray[60].Ch = "Ch 66";
			udtPresetsArray[60].Freq = 585.575m;
			udtPresetsArray[61].Ch = "Ch 96";
			udtPresetsArray[61].Freq = 585.625m;
			udtPresetsArray[62].Ch = "Ch 87";
			udtPresetsArray[62].Freq = 586.05m;
			udtPresetsArray[63].Ch = "Ch 28";
			udtPresetsArray[63].Freq = 586.2m;
			udtPresetsArray[64].Ch = "Ch 38";
			udtPresetsArray[64].Freq = 586.25m;
			udtPresetsArray[65].Ch = "Ch 7";
			udtPresetsArray[65].Freq = 586.3m;
			udtPresetsArray[66].Ch = "Ch 17";
			udtPresetsArray[66].Freq = 586.575m;
			udtPresetsArray[67].Ch = "Ch 77";
			udtPresetsArray[67].Freq = 587.175m;
			udtPresetsArray[68].Ch = "Ch 48";
			udtPresetsArray[68].Freq = 587.2m;
			udtPresetsArray[69].Ch = "Ch 67";
			udtPresetsArray[69].Freq = 587.225m;
			// "Ch 58, 97" is the last combined label, at 587.275. Its L5 counterpart is 659.275,
			// again 72 MHz higher.
			udtPresetsArray[70].Ch = "Ch 58, 97";
			udtPresetsArray[70].Freq = 587.275m;
			udtPresetsArray[71].Ch = "Ch 8";
			udtPresetsArray[71].Freq = 587.5m;
			udtPresetsArray[72].Ch = "Ch 18";
			udtPresetsArray[72].Freq = 587.775m;
			udtPresetsArray[73].Ch = "Ch 88";
			udtPresetsArray[73].Freq = 588.15m;
			udtPresetsArray[74].Ch = "Ch 78";
			udtPresetsArray[74].Freq = 588.3m;
			udtPresetsArray[75].Ch = "Ch 68";
			udtPresetsArray[75].Freq = 588.35m;
			udtPresetsArray[76].Ch = "Ch 98";
			udtPresetsArray[76].Freq = 588.4m;
			udtPresetsArray[77].Ch = "Ch 29";
			udtPresetsArray[77].Freq = 588.5m;
			udtPresetsArray[78].Ch = "Ch 39";
			udtPresetsArray[78].Freq = 588.55m;
			udtPresetsArray[79].Ch = "Ch 9";
			udtPresetsArray[79].Freq = 589.125m;
			udtPresetsArray[80].Ch = "Ch 89";
			udtPresetsArray[80].Freq = 589.35m;
			udtPresetsArray[81].Ch = "Ch 19";
			udtPresetsArray[81].Freq = 589.4m;
			udtPresetsArray[82].Ch = "Ch 49";
			udtPresetsArray[82].Freq = 589.525m;
			udtPresetsArray[83].Ch = "Ch 59";
			udtPresetsArray[83].Freq = 589.6m;
			udtPresetsArray[84].Ch = "Ch 79";
			udtPresetsArray[84].Freq = 589.775m;
			udtPresetsArray[85].Ch = "Ch 69";
			udtPresetsArray[85].Freq = 589.825m;
			// Ch 99 at 589.875 is the highest preset and equals UpperRangeLimit. An entry above
			// this value would fall outside the limits set on the system.
			udtPresetsArray[86].Ch = "Ch 99";
			udtPresetsArray[86].Freq = 589.875m;
			// Same handover order as the L5 method: presets first, then registration. The array
			// passed in still has its default slot 0.
			system.LoadPresets(udtPresetsArray);
			// As with L5, the system is added through a ref parameter, so the call may reassign
			// the local system variable.
			Program.PresetModels.add(ref system);
			// Drops this method's local reference once the system is in the collection. Nothing
			// later in the method uses the variable.
			system = null;
		}
	}
}
