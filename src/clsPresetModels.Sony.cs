/*
 * Builds prebuilt Sony frequency plans. Each private static method creates one clsSystem with
 * fixed range limits, make, model, range label, step and identifier. Loops then fill that system's
 * preset array with channel names and frequencies spaced 0.125 apart, writing entries in order
 * through a counter that starts at 1. The filled array is passed to LoadPresets, and the system is
 * then added by reference to Program.PresetModels, the one list all these methods write to. Apart
 * from that final add, each method works only on its own locals.
 */
using System;

namespace DRALAVIA
{

	public partial class clsPresetModels
	{
		/// <summary>
		/// Builds the UWP "TV3841" plan: four blocks of 47 presets named 38-01 through 41-47,
		/// covering 614.125 to 637.875 in 0.125 steps.
		/// </summary>
		private static void Sony_UWP_38_41()
		{
			int i = 0;
			decimal dCur = 0m;
			// The range limits equal the first and last generated frequencies: 614.125, and
			// 632.125 + 46 × 0.125 = 637.875. Changing a block's start or count without also
			// changing these limits puts the presets and the declared range out of step.
			var sysSony_UWP_38_41 = new clsSystem
			{
				LowerRangeLimit = 614.125m,
				UpperRangeLimit = 637.875m,
				Make = "Sony",
				Model = "UWP",
				Range = "TV3841",
				FreqStep = 0.125m,
				ModelID = new Guid("{50D9F923-F0E5-43E9-8225-FFB02245EA92}"),
				IsPrebuilt = true
			};

			// The size is 4 × 47 = 188 plus one, because ctr starts at 1 and index 0 is never
			// written, so it keeps the struct's default value. The element assignments below work
			// without new only because udtPresets is a value type. ctr ends at 189, one past the
			// last slot, so a fifth block here would overrun the array.
			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 38-##
			{
				// Decimal arithmetic keeps each 0.125 step exact. For i = 47 this gives 614.125 +
				// 46 × 0.125 = 619.875, the top of the block. The next block starts 0.25 higher,
				// at 620.125, so whole-MHz boundaries such as 620.000 are never listed.
				dCur = 614.125m + ((i - 1) * 0.125m);
				// The "0#" format pads to two digits, so i = 1 gives "38-01" and i = 47 gives
				// "38-47".
				udtPresets[ctr].Ch = "38-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				// ctr is not reset between loops, so the 39 block continues at slot 48 after 38-47
				// fills slot 47.
				ctr += 1;
			}

			// Each block starts 6 MHz above the previous one, and its channel prefix is one
			// higher.
			for (i = 1; i <= 47; i++) // 39-##
			{
				dCur = 620.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "39-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 40-##
			{
				dCur = 626.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "40-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 41-##
			{
				dCur = 632.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "41-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			// Presets are loaded before the system is added to the shared list, so it goes in
			// already filled.
			sysSony_UWP_38_41.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSony_UWP_38_41);
			// Clears the local once the system has been handed to PresetModels.
			sysSony_UWP_38_41 = null;
		}


		/// <summary>
		/// Builds the UWP "TV4245" plan. The loops fill four blocks, 42 through 45, which matches
		/// the range label TV4245 and the limits 638.125 to 661.875.
		/// </summary>
		private static void Sony_UWP_42_44()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSony_UWP_42_44 = new clsSystem
			{
				LowerRangeLimit = 638.125m,
				UpperRangeLimit = 661.875m,
				Make = "Sony",
				Model = "UWP",
				Range = "TV4245",
				FreqStep = 0.125m,
				ModelID = new Guid("{7AD4BE55-94B2-4764-9B24-BB873E17BA4B}"),
				IsPrebuilt = true
			};

			// This uses the same layout as the TV3841 plan: 188 entries in slots 1 to 188.
			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 42-##
			{
				dCur = 638.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "42-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 43-##
			{
				dCur = 644.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "43-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 44-##
			{
				dCur = 650.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "44-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			// The fourth block ends at 656.125 + 46 × 0.125 = 661.875, the upper limit set above.
			for (i = 1; i <= 47; i++) // 45-##
			{
				dCur = 656.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "45-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSony_UWP_42_44.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSony_UWP_42_44);
			sysSony_UWP_42_44 = null;
		}


		/// <summary>
		/// Builds the WR "64/65" plan: two blocks of 47 presets covering 770.125 to 781.875.
		/// </summary>
		private static void Sony_64_65()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSony64_65 = new clsSystem
			{
				LowerRangeLimit = 770.125m,
				UpperRangeLimit = 781.875m,
				Make = "Sony",
				Model = "WR",
				Range = "64/65",
				FreqStep = 0.125m,
				ModelID = new Guid("{E180DB24-1BEF-4c61-A9F5-D23BE867E5E6}"),
				IsPrebuilt = true
			};

			// Two blocks of 47 need 94 slots. The extra slot is index 0, which the 1-based counter
			// skips.
			var udtPresets = new udtPresets[94 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 64-##
			{
				dCur = 770.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "64-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 65-##
			{
				// The second block starts 6 MHz up at 776.125 and ends at 781.875, the upper
				// limit.
				dCur = 776.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "65-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSony64_65.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSony64_65);
			sysSony64_65 = null;
		}


		/// <summary>
		/// Builds the WR "66/67" plan. It uses the same two-block layout as 64/65, starting 12 MHz
		/// higher at 782.125.
		/// </summary>
		private static void Sony_66_67()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSony66_67 = new clsSystem
			{
				LowerRangeLimit = 782.125m,
				UpperRangeLimit = 793.875m,
				Make = "Sony",
				Model = "WR",
				Range = "66/67",
				FreqStep = 0.125m,
				ModelID = new Guid("{3B62571B-55A2-466f-8D19-D4900AF0DDDD}"),
				IsPrebuilt = true
			};

			var udtPresets = new udtPresets[94 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 66-##
			{
				dCur = 782.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "66-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 67-##
			{
				dCur = 788.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "67-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSony66_67.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSony66_67);
			sysSony66_67 = null;
		}


		/// <summary>
		/// Builds the WR "68/69" plan, covering 794.125 to 805.875. It is the only plan in this
		/// file that sets IsBasicEdition to true.
		/// </summary>
		private static void Sony_68_69()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSony68_69 = new clsSystem
			{
				LowerRangeLimit = 794.125m,
				UpperRangeLimit = 805.875m,
				Make = "Sony",
				Model = "WR",
				Range = "68/69",
				FreqStep = 0.125m,
				ModelID = new Guid("{8BC67FC4-26B3-4053-9E86-F5E1BCB75113}"),
				IsPrebuilt = true,
				IsBasicEdition = true
			};

			var udtPresets = new udtPresets[94 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 68-##
			{
				dCur = 794.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "68-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 69-##
			{
				dCur = 800.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "69-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSony68_69.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSony68_69);
			sysSony68_69 = null;
		}

		/// <summary>
		/// Builds the DWR "TV1417" plan: four blocks, 14 through 17, covering 470.125 to 493.875.
		/// Unlike the UWP and WR plans, the DWR plans also set Bandwidth to 0.25 and the four IM
		/// fields to -1, and they set IsBasicEdition to false explicitly.
		/// </summary>
		private static void Sony_DWR_1417()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR1417 = new clsSystem
			{
				LowerRangeLimit = 470.125m,
				UpperRangeLimit = 493.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV1417",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{4C371895-4294-4E80-9F9E-4EDBF5E6FF71}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			// 4 × 47 = 188 entries, plus the unused index 0.
			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 14-##
			{
				dCur = 470.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "14-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 15-##
			{
				dCur = 476.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "15-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 16-##
			{
				dCur = 482.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "16-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 17-##
			{
				// The last block runs from 488.125 to 488.125 + 46 × 0.125 = 493.875.
				dCur = 488.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "17-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR1417.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR1417);
			sysSonyDWR1417 = null;
		}


		/// <summary>
		/// Builds DWR "TV1821", which continues directly above TV1417: 494.125 is 0.25 above
		/// TV1417's top of 493.875.
		/// </summary>
		private static void Sony_DWR_1821()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR1821 = new clsSystem
			{
				LowerRangeLimit = 494.125m,
				UpperRangeLimit = 517.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV1821",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{62635568-CD6C-4CF0-AC68-7222D03FD090}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 18-##
			{
				dCur = 494.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "18-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 19-##
			{
				dCur = 500.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "19-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 20-##
			{
				dCur = 506.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "20-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 21-##
			{
				dCur = 512.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "21-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR1821.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR1821);
			sysSonyDWR1821 = null;
		}


		/// <summary>
		/// Builds DWR "TV2225": blocks 22 to 25, covering 518.125 to 541.875.
		/// </summary>
		private static void Sony_DWR_2225()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR2225 = new clsSystem
			{
				LowerRangeLimit = 518.125m,
				UpperRangeLimit = 541.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV2225",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{CDBF4F86-0E85-4532-A783-45776010A55D}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 22-##
			{
				dCur = 518.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "22-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 23-##
			{
				dCur = 524.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "23-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 24-##
			{
				dCur = 530.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "24-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 25-##
			{
				dCur = 536.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "25-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR2225.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR2225);
			sysSonyDWR2225 = null;
		}


		/// <summary>
		/// Builds DWR "TV3033": blocks 30 to 33, covering 566.125 to 589.875. No method here covers
		/// 542 to 566.
		/// </summary>
		private static void Sony_DWR_3033()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR3033 = new clsSystem
			{
				LowerRangeLimit = 566.125m,
				UpperRangeLimit = 589.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV3033",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{B6011AD4-D1F2-4A93-B1E5-B0A31420BE0F}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 30-##
			{
				dCur = 566.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "30-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 31-##
			{
				dCur = 572.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "31-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 32-##
			{
				dCur = 578.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "32-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 33-##
			{
				dCur = 584.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "33-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR3033.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR3033);
			sysSonyDWR3033 = null;
		}

		/// <summary>
		/// Builds DWR "TV3436", which has three blocks rather than four: 34 to 36, covering 590.125
		/// to 607.875.
		/// </summary>
		private static void Sony_DWR_3436()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR3436 = new clsSystem
			{
				LowerRangeLimit = 590.125m,
				UpperRangeLimit = 607.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV3436",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{AFAA3A71-F64C-491F-8738-2AF9009312B5}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			// The array is sized for 3 × 47 = 141 entries, so a fourth loop here would need a
			// larger array.
			var udtPresets = new udtPresets[141 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 34-##
			{
				dCur = 590.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "34-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 35-##
			{
				dCur = 596.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "35-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 36-##
			{
				dCur = 602.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "36-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR3436.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR3436);
			sysSonyDWR3436 = null;
		}


		/// <summary>
		/// DWR "TV3841" uses the same channel names and frequencies as the UWP TV3841 plan above.
		/// It differs in its ModelID, its Model of "DWR" and the DWR-only fields.
		/// </summary>
		private static void Sony_DWR_3841()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR3841 = new clsSystem
			{
				LowerRangeLimit = 614.125m,
				UpperRangeLimit = 637.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV3841",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{223BDBB6-6AA0-4877-99C9-9B6D8E7D5EC2}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 38-##
			{
				dCur = 614.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "38-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 39-##
			{
				dCur = 620.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "39-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 40-##
			{
				dCur = 626.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "40-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 41-##
			{
				dCur = 632.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "41-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR3841.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR3841);
			sysSonyDWR3841 = null;
		}

		/// <summary>
		/// DWR "TV4245" repeats the UWP TV4245 plan's frequencies, 638.125 to 661.875, with its own
		/// ModelID.
		/// </summary>
		private static void Sony_DWR_4245()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR4245 = new clsSystem
			{
				LowerRangeLimit = 638.125m,
				UpperRangeLimit = 661.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV4245",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{8DD92976-0866-4ED1-BA30-DD65A970B28A}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 42-##
			{
				dCur = 638.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "42-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 43-##
			{
				dCur = 644.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "43-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 44-##
			{
				dCur = 650.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "44-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 45-##
			{
				dCur = 656.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "45-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR4245.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR4245);
			sysSonyDWR4245 = null;
		}

		/// <summary>
		/// Builds DWR "TV4649": blocks 46 to 49, covering 662.125 to 685.875.
		/// </summary>
		private static void Sony_DWR_4649()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR4649 = new clsSystem
			{
				LowerRangeLimit = 662.125m,
				UpperRangeLimit = 685.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV4649",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{1A112B31-34A2-41CE-B95E-E7189E6A16E4}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 46-##
			{
				dCur = 662.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "46-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 47-##
			{
				dCur = 668.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "47-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 48-##
			{
				dCur = 674.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "48-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 49-##
			{
				dCur = 680.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "49-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR4649.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR4649);
			sysSonyDWR4649 = null;
		}


		/// <summary>
		/// Builds DWR "TV5051", which fills two blocks, 50 and 51, covering 686.125 to 697.875.
		/// </summary>
		private static void Sony_DWR_5051()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR5051 = new clsSystem
			{
				LowerRangeLimit = 686.125m,
				UpperRangeLimit = 697.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV5051",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{3861BE6D-7114-4400-9661-87390683CB77}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			var udtPresets = new udtPresets[188 + 1]; int ctr = 1;
			for (i = 1; i <= 47; i++) // 50-##
			{
				dCur = 686.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "50-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 47; i++) // 51-##
			{
				dCur = 692.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "51-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR5051.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR5051);
			sysSonyDWR5051 = null;
		}


		/// <summary>
		/// DWR "TV6264" switches to 8 MHz blocks of 63 presets each. 62 × 0.125 = 7.75 takes the
		/// first block from 798.125 to 805.875, and the next block starts at 806.125.
		/// </summary>
		private static void Sony_DWR_6264()
		{
			int i = 0;
			decimal dCur = 0m;
			var sysSonyDWR6264 = new clsSystem
			{
				LowerRangeLimit = 798.125m,
				UpperRangeLimit = 821.875m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV6264",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{B3519164-C13E-4780-A4A7-6820FB30672E}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			// 3 × 63 = 189 entries, plus index 0.
			var udtPresets = new udtPresets[189 + 1]; int ctr = 1;
			// Channel numbers here run from 01 to 63 rather than 01 to 47. They still fit the
			// two-digit "0#" format.
			for (i = 1; i <= 63; i++) // 62-##
			{
				dCur = 798.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "62-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 63; i++) // 63-##
			{
				dCur = 806.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "63-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 63; i++) // 64-##
			{
				// The last block ends at 814.125 + 62 × 0.125 = 821.875, the upper limit.
				dCur = 814.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "64-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			sysSonyDWR6264.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR6264);
			sysSonyDWR6264 = null;
		}

		/// <summary>
		/// Builds DWR "TV6769": three 8 MHz blocks, 67 to 69, covering 838.125 to 862.
		/// </summary>
		private static void Sony_DWR_6769()
		{
			int i = 0;
			decimal dCur = 0m;
			// UpperRangeLimit is 862 rather than a .875 value because the last block holds one
			// extra preset that lands exactly on 862.
			var sysSonyDWR6769 = new clsSystem
			{
				LowerRangeLimit = 838.125m,
				UpperRangeLimit = 862m,
				Make = "Sony",
				Model = "DWR",
				Range = "TV6769",
				FreqStep = 0.125m,
				Bandwidth = 0.25m,
				IM3 = -1m,
				IM3tx3 = -1m,
				IM5 = -1m,
				IM7 = -1m,
				ModelID = new Guid("{DC98085E-354D-4A07-9271-4E519F02A251}"),
				IsPrebuilt = true,
				IsBasicEdition = false
			};

			// 63 + 63 + 64 = 190 entries, plus index 0.
			var udtPresets = new udtPresets[190 + 1]; int ctr = 1;
			for (i = 1; i <= 63; i++) // 67-##
			{
				dCur = 838.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "67-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			for (i = 1; i <= 63; i++) // 68-##
			{
				// The middle block starts 8 MHz above the first, at 846.125, and ends at 853.875.
				dCur = 846.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "68-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			// This block has 64 entries instead of 63. i = 64 gives 854.125 + 63 × 0.125 =
			// 862.000, named "69-64", so this block also includes its top boundary frequency,
			// unlike every other block in the file.
			for (i = 1; i <= 64; i++) // 69-##
			{
				dCur = 854.125m + ((i - 1) * 0.125m);
				udtPresets[ctr].Ch = "69-" + i.ToString("0#");
				udtPresets[ctr].Freq = dCur;
				ctr += 1;
			}

			// Loading and adding follow the same order as every other method: presets first, then
			// the shared list.
			sysSonyDWR6769.LoadPresets(udtPresets);
			Program.PresetModels.add(ref sysSonyDWR6769);
			sysSonyDWR6769 = null;
		}

	}

}
