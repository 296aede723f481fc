/*
 * Registers fixed receiver presets for several wireless microphone and listening systems. Each
 * populated builder follows the same steps. It creates a clsSystem with make, model, range, limits
 * and step, and gives it a constant ModelID. It then fills a udtPresets array from index 1 upward
 * with a channel label and frequency, leaving slot 0 at its default. Finally it passes the array
 * to LoadPresets before handing the model to the shared DRALAVIA.Program.PresetModels registry.
 * Tables are written out literally or generated by arithmetic on a start frequency and spacing.
 * Create_Wisycom_Models groups Wisycom registrations, three of them through Create_Linear_Model.
 */
using System;
using System.Windows.Forms;
using System.Xml.Schema;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;

namespace DRALAVIA
{
	/// <summary> Manages DRALAVIA preset models in which both the frequency and channel are predetermined.</summary>
	public partial class clsPresetModels
	{
		#region "Preset Models"

		/// <summary> Generates a preset receiver set for the Mipro ACT-818/828 systems in their 6E Groups configuration.</summary>
		private static void Mipro_ACT818_6E_Groups()
		{
			// The range limits equal the first and last table frequencies (637.325 and 699.325).
			// Every listed frequency lies on the 0.025 grid set by FreqStep.
			clsSystem objModel = new clsSystem {LowerRangeLimit = 637.325m, UpperRangeLimit = 699.325m, FreqStep = 0.025m, Bandwidth = 0.599m, Make = "Mipro", Model = "ACT-818/828", Range = "6E Groups"};
			// A constant GUID means this model gets the same ModelID every time it is built.
			objModel.ModelID = new Guid("{B5DD50C3-A5FE-4C48-A587-94E028A8C8F1}");
			objModel.IsPrebuilt = true;
			objModel.IsBasicEdition = true;

			// 207 slots give indices 1 to 206 for the 206 literal entries; index 0 is never
			// assigned.
			udtPresets[] udtP = new udtPresets[207];

			// Each following source line sets one entry's Freq and the next entry's Ch, so a label
			// and its frequency sit on adjacent lines. Entries run in ascending frequency order.
			// Some labels carry extra comma-separated parts and are stored as one string, such as
			// entry 5 at 638 with "G6, C1, G17/C1".
			udtP[1].Ch = "G10, C1";
			udtP[1].Freq = 637.325m; udtP[2].Ch = "G3, C1";
			udtP[2].Freq = 637.35m; udtP[3].Ch = "G8, C1";
			udtP[3].Freq = 637.5m; udtP[4].Ch = "G12, C1";
			udtP[4].Freq = 637.575m; udtP[5].Ch = "G6, C1, G17/C1";
			udtP[5].Freq = 638m; udtP[6].Ch = "G4, C1, G10/C2";
			udtP[6].Freq = 638.325m; udtP[7].Ch = "G13, C1";
			udtP[7].Freq = 638.375m; udtP[8].Ch = "G11, C1";
			udtP[8].Freq = 638.475m; udtP[9].Ch = "G5, C1";
			udtP[9].Freq = 638.55m; udtP[10].Ch = "G2, C1";
			udtP[10].Freq = 638.775m; udtP[11].Ch = "G6, C2";
			udtP[11].Freq = 639.05m; udtP[12].Ch = "G13, C2";
			udtP[12].Freq = 639.2m; udtP[13].Ch = "G11, C2";
			udtP[13].Freq = 639.275m; udtP[14].Ch = "G2, C2";
			udtP[14].Freq = 639.775m; udtP[15].Ch = "G3, C2";
			udtP[15].Freq = 639.95m; udtP[16].Ch = "G12, C2";
			udtP[16].Freq = 639.975m; udtP[17].Ch = "G8, C2";
			udtP[17].Freq = 640.025m; udtP[18].Ch = "G9, C1";
			udtP[18].Freq = 640.125m; udtP[19].Ch = "G1, C1";
			udtP[19].Freq = 640.3m; udtP[20].Ch = "G7, C1";
			udtP[20].Freq = 640.35m; udtP[21].Ch = "G14, C1";
			udtP[21].Freq = 640.425m; udtP[22].Ch = "G15, C1";
			udtP[22].Freq = 640.8m; udtP[23].Ch = "G4, C2";
			udtP[23].Freq = 640.925m; udtP[24].Ch = "G9, C2";
			udtP[24].Freq = 641.125m; udtP[25].Ch = "G5, C2";
			udtP[25].Freq = 641.15m; udtP[26].Ch = "G14, C2";
			udtP[26].Freq = 641.25m; udtP[27].Ch = "G1, C2";
			udtP[27].Freq = 641.3m; udtP[28].Ch = "G7, C2";
			udtP[28].Freq = 641.4m; udtP[29].Ch = "G15, C2";
			udtP[29].Freq = 641.625m; udtP[30].Ch = "G12, C3";
			udtP[30].Freq = 641.675m; udtP[31].Ch = "G3, C3";
			udtP[31].Freq = 642m; udtP[32].Ch = "G16, C1";
			udtP[32].Freq = 642.025m; udtP[33].Ch = "G2, C3";
			udtP[33].Freq = 642.225m; udtP[34].Ch = "G11, C3";
			udtP[34].Freq = 642.475m; udtP[35].Ch = "G13, C3, G16/C2";
			udtP[35].Freq = 642.85m; udtP[36].Ch = "G12, C4";
			udtP[36].Freq = 642.875m; udtP[37].Ch = "G4, C3";
			udtP[37].Freq = 642.975m; udtP[38].Ch = "G8, C3";
			udtP[38].Freq = 643.05m; udtP[39].Ch = "G5, C3";
			udtP[39].Freq = 643.2m; udtP[40].Ch = "G11, C4";
			udtP[40].Freq = 643.675m; udtP[41].Ch = "G1, C3";
			udtP[41].Freq = 643.75m; udtP[42].Ch = "G13, C4";
			udtP[42].Freq = 644.1m; udtP[43].Ch = "G10, C3";
			udtP[43].Freq = 644.575m; udtP[44].Ch = "G14, C3";
			udtP[44].Freq = 644.9m; udtP[45].Ch = "G6, C3";
			udtP[45].Freq = 644.975m; udtP[46].Ch = "G11, C5, G15/C3";
			udtP[46].Freq = 645.275m; udtP[47].Ch = "G3, C4";
			udtP[47].Freq = 645.6m; udtP[48].Ch = "G13, C5";
			udtP[48].Freq = 645.85m; udtP[49].Ch = "G14, C4";
			udtP[49].Freq = 646.15m; udtP[50].Ch = "G2, C4";
			udtP[50].Freq = 646.3m; udtP[51].Ch = "G6, C4";
			udtP[51].Freq = 646.475m; udtP[52].Ch = "G16, C3";
			udtP[52].Freq = 646.5m; udtP[53].Ch = "G15, C4";
			udtP[53].Freq = 646.525m; udtP[54].Ch = "G4, C4, G12/C5";
			udtP[54].Freq = 646.575m; udtP[55].Ch = "G5, C4";
			udtP[55].Freq = 646.8m; udtP[56].Ch = "G10, C4";
			udtP[56].Freq = 647.025m; udtP[57].Ch = "G8, C4";
			udtP[57].Freq = 647.125m; udtP[58].Ch = "G11, C6";
			udtP[58].Freq = 647.275m; udtP[59].Ch = "G7, C3";
			udtP[59].Freq = 647.325m; udtP[60].Ch = "G9, C3, G12/C6";
			udtP[60].Freq = 647.375m; udtP[61].Ch = "G16, C4";
			udtP[61].Freq = 647.75m; udtP[62].Ch = "G1, C4";
			udtP[62].Freq = 647.825m; udtP[63].Ch = "G14, C5";
			udtP[63].Freq = 647.9m; udtP[64].Ch = "G13, C6";
			udtP[64].Freq = 648.15m; udtP[65].Ch = "G15, C5";
			udtP[65].Freq = 648.275m; udtP[66].Ch = "G7, C4";
			udtP[66].Freq = 648.825m; udtP[67].Ch = "G6, C5";
			udtP[67].Freq = 648.925m; udtP[68].Ch = "G12, C7";
			udtP[68].Freq = 649.25m; udtP[69].Ch = "G16, C5";
			udtP[69].Freq = 649.5m; udtP[70].Ch = "G9, C4";
			udtP[70].Freq = 649.825m; udtP[71].Ch = "G11, C7";
			udtP[71].Freq = 649.85m; udtP[72].Ch = "G14, C6";
			udtP[72].Freq = 650.2m; udtP[73].Ch = "G15, C6";
			udtP[73].Freq = 650.575m; udtP[74].Ch = "G13, C7";
			udtP[74].Freq = 650.925m; udtP[75].Ch = "G7, C5";
			udtP[75].Freq = 651.275m; udtP[76].Ch = "G16, C6";
			udtP[76].Freq = 651.8m; udtP[77].Ch = "G10, C5";
			udtP[77].Freq = 652.375m; udtP[78].Ch = "G14, C7";
			udtP[78].Freq = 652.975m; udtP[79].Ch = "G15, C7";
			udtP[79].Freq = 653.35m; udtP[80].Ch = "G13, C8";
			udtP[80].Freq = 654.1m; udtP[81].Ch = "G16, C7";
			udtP[81].Freq = 654.575m; udtP[82].Ch = "G11, C8";
			udtP[82].Freq = 654.825m; udtP[83].Ch = "G13, C9";
			udtP[83].Freq = 655.15m; udtP[84].Ch = "G9, C5";
			udtP[84].Freq = 655.175m; udtP[85].Ch = "G14, C8";
			udtP[85].Freq = 656.15m; udtP[86].Ch = "G8, C5";
			udtP[86].Freq = 656.2m; udtP[87].Ch = "G15, C8";
			udtP[87].Freq = 656.525m; udtP[88].Ch = "G2, C5";
			udtP[88].Freq = 656.725m; udtP[89].Ch = "G14, C9";
			udtP[89].Freq = 657.2m; udtP[90].Ch = "G15, C9";
			udtP[90].Freq = 657.575m; udtP[91].Ch = "G16, C8";
			udtP[91].Freq = 657.75m; udtP[92].Ch = "G12, C8";
			udtP[92].Freq = 658.025m; udtP[93].Ch = "G11, C9";
			udtP[93].Freq = 658.2m; udtP[94].Ch = "G1, C5";
			udtP[94].Freq = 658.25m; udtP[95].Ch = "G16, C9";
			udtP[95].Freq = 658.8m; udtP[96].Ch = "G12, C9";
			udtP[96].Freq = 659.475m; udtP[97].Ch = "G3, C5";
			udtP[97].Freq = 659.55m; udtP[98].Ch = "G4, C5";
			udtP[98].Freq = 660.525m; udtP[99].Ch = "G5, C5";
			udtP[99].Freq = 660.75m; udtP[100].Ch = "G3, C6";
			udtP[100].Freq = 661.05m; udtP[101].Ch = "G13, C10";
			udtP[101].Freq = 661.4m; udtP[102].Ch = "G4, C6";
			udtP[102].Freq = 662.025m; udtP[103].Ch = "G5, C6";
			udtP[103].Freq = 662.25m; udtP[104].Ch = "G12, C10";
			udtP[104].Freq = 662.75m; udtP[105].Ch = "G2, C6";
			udtP[105].Freq = 662.8m; udtP[106].Ch = "G14, C10";
			udtP[106].Freq = 663.45m; udtP[107].Ch = "G8, C6";
			udtP[107].Freq = 663.75m; udtP[108].Ch = "G15, C10";
			udtP[108].Freq = 663.825m; udtP[109].Ch = "G6, C6";
			udtP[109].Freq = 664.05m; udtP[110].Ch = "G1, C6";
			udtP[110].Freq = 664.325m; udtP[111].Ch = "G16, C10";
			udtP[111].Freq = 665.05m; udtP[112].Ch = "G7, C6";
			udtP[112].Freq = 666.4m; udtP[113].Ch = "G11, C10";
			udtP[113].Freq = 667.95m; udtP[114].Ch = "G17, C2";
			udtP[114].Freq = 668m; udtP[115].Ch = "G10, C6";
			udtP[115].Freq = 669.275m; udtP[116].Ch = "G6, C7";
			udtP[116].Freq = 669.5m; udtP[117].Ch = "G11, C11";
			udtP[117].Freq = 669.75m; udtP[118].Ch = "G3, C7";
			udtP[118].Freq = 669.8m; udtP[119].Ch = "G4, C7";
			udtP[119].Freq = 670.775m; udtP[120].Ch = "G5, C7";
			udtP[120].Freq = 671m; udtP[121].Ch = "G7, C7";
			udtP[121].Freq = 671.85m; udtP[122].Ch = "G2, C7";
			udtP[122].Freq = 671.875m; udtP[123].Ch = "G9, C6";
			udtP[123].Freq = 672.075m; udtP[124].Ch = "G11, C12";
			udtP[124].Freq = 672.125m; udtP[125].Ch = "G10, C7";
			udtP[125].Freq = 672.175m; udtP[126].Ch = "G13, C11";
			udtP[126].Freq = 672.825m; udtP[127].Ch = "G1, C7";
			udtP[127].Freq = 673.4m; udtP[128].Ch = "G11, C13";
			udtP[128].Freq = 673.525m; udtP[129].Ch = "G14, C11";
			udtP[129].Freq = 674.875m; udtP[130].Ch = "G9, C7";
			udtP[130].Freq = 674.975m; udtP[131].Ch = "G12, C11, G15/C11";
			udtP[131].Freq = 675.25m; udtP[132].Ch = "G16, C11";
			udtP[132].Freq = 676.475m; udtP[133].Ch = "G13, C12";
			udtP[133].Freq = 677.525m; udtP[134].Ch = "G14, C12";
			udtP[134].Freq = 679.575m; udtP[135].Ch = "G11, C14";
			udtP[135].Freq = 679.875m; udtP[136].Ch = "G15, C12";
			udtP[136].Freq = 679.95m; udtP[137].Ch = "G3, C8";
			udtP[137].Freq = 681.1m; udtP[138].Ch = "G16, C12";
			udtP[138].Freq = 681.175m; udtP[139].Ch = "G13, C13";
			udtP[139].Freq = 681.35m; udtP[140].Ch = "G8, C7";
			udtP[140].Freq = 681.875m; udtP[141].Ch = "G12, C12";
			udtP[141].Freq = 682.025m; udtP[142].Ch = "G4, C8";
			udtP[142].Freq = 682.075m; udtP[143].Ch = "G5, C8";
			udtP[143].Freq = 682.3m; udtP[144].Ch = "G6, C8";
			udtP[144].Freq = 682.625m; udtP[145].Ch = "G2, C8";
			udtP[145].Freq = 682.875m; udtP[146].Ch = "G14, C13";
			udtP[146].Freq = 683.4m; udtP[147].Ch = "G15, C13";
			udtP[147].Freq = 683.775m; udtP[148].Ch = "G10, C8";
			udtP[148].Freq = 683.825m; udtP[149].Ch = "G8, C8";
			udtP[149].Freq = 683.85m; udtP[150].Ch = "G1, C8, G2/C9";
			udtP[150].Freq = 684.4m; udtP[151].Ch = "G7, C8";
			udtP[151].Freq = 684.975m; udtP[152].Ch = "G16, C13";
			udtP[152].Freq = 685m; udtP[153].Ch = "G6, C9";
			udtP[153].Freq = 685.6m; udtP[154].Ch = "G11, C15";
			udtP[154].Freq = 685.65m; udtP[155].Ch = "G1, C9";
			udtP[155].Freq = 685.925m; udtP[156].Ch = "G3, C9";
			udtP[156].Freq = 686.25m; udtP[157].Ch = "G9, C8";
			udtP[157].Freq = 686.625m; udtP[158].Ch = "G4, C9";
			udtP[158].Freq = 687.225m; udtP[159].Ch = "G5, C9";
			udtP[159].Freq = 687.45m; udtP[160].Ch = "G7, C9";
			udtP[160].Freq = 687.95m; udtP[161].Ch = "G10, C9";
			udtP[161].Freq = 688.175m; udtP[162].Ch = "G12, C13";
			udtP[162].Freq = 690m; udtP[163].Ch = "G8, C9";
			udtP[163].Freq = 690.5m; udtP[164].Ch = "G6, C10";
			udtP[164].Freq = 690.6m; udtP[165].Ch = "G9, C9";
			udtP[165].Freq = 690.975m; udtP[166].Ch = "G2, C10";
			udtP[166].Freq = 691.475m; udtP[167].Ch = "G8, C10";
			udtP[167].Freq = 692.025m; udtP[168].Ch = "G13, C14";
			udtP[168].Freq = 692.075m; udtP[169].Ch = "G3, C10, G7/C10";
			udtP[169].Freq = 692.95m; udtP[170].Ch = "G1, C10";
			udtP[170].Freq = 693m; udtP[171].Ch = "G10, C10";
			udtP[171].Freq = 693.025m; udtP[172].Ch = "G12, C14";
			udtP[172].Freq = 693.875m; udtP[173].Ch = "G4, C10";
			udtP[173].Freq = 693.925m; udtP[174].Ch = "G13, C15";
			udtP[174].Freq = 694.075m; udtP[175].Ch = "G14, C14";
			udtP[175].Freq = 694.125m; udtP[176].Ch = "G5, C10";
			udtP[176].Freq = 694.15m; udtP[177].Ch = "G2, C11";
			udtP[177].Freq = 694.375m; udtP[178].Ch = "G15, C14";
			udtP[178].Freq = 694.5m; udtP[179].Ch = "G10, C11, G11/C16";
			udtP[179].Freq = 694.975m; udtP[180].Ch = "G6, C11";
			udtP[180].Freq = 695m; udtP[181].Ch = "G13, C16";
			udtP[181].Freq = 695.5m; udtP[182].Ch = "G8, C11";
			udtP[182].Freq = 695.55m; udtP[183].Ch = "G16, C14";
			udtP[183].Freq = 695.725m; udtP[184].Ch = "G9, C10";
			udtP[184].Freq = 695.825m; udtP[185].Ch = "G1, C11";
			udtP[185].Freq = 695.9m; udtP[186].Ch = "G3, C11, G12/C15";
			udtP[186].Freq = 696m; udtP[187].Ch = "G14, C15";
			udtP[187].Freq = 696.125m; udtP[188].Ch = "G2, C12";
			udtP[188].Freq = 696.35m; udtP[189].Ch = "G10, C12";
			udtP[189].Freq = 696.425m; udtP[190].Ch = "G15, C15";
			udtP[190].Freq = 696.5m; udtP[191].Ch = "G8, C12";
			udtP[191].Freq = 696.55m; udtP[192].Ch = "G4, C11, G6/C12, G12/C16";
			udtP[192].Freq = 696.975m; udtP[193].Ch = "G3, C12";
			udtP[193].Freq = 697m; udtP[194].Ch = "G5, C11";
			udtP[194].Freq = 697.2m; udtP[195].Ch = "G7, C11";
			udtP[195].Freq = 697.35m; udtP[196].Ch = "G14, C16";
			udtP[196].Freq = 697.55m; udtP[197].Ch = "G16, C15";
			udtP[197].Freq = 697.725m; udtP[198].Ch = "G9, C11";
			udtP[198].Freq = 697.775m; udtP[199].Ch = "G1, C12";
			udtP[199].Freq = 697.875m; udtP[200].Ch = "G15, C16";
			udtP[200].Freq = 697.925m; udtP[201].Ch = "G4, C12";
			udtP[201].Freq = 697.975m; udtP[202].Ch = "G17, C3";
			udtP[202].Freq = 698m; udtP[203].Ch = "G5, C12";
			udtP[203].Freq = 698.2m; udtP[204].Ch = "G16, C16";
			udtP[204].Freq = 699.15m; udtP[205].Ch = "G9, C12";
			udtP[205].Freq = 699.225m; udtP[206].Ch = "G7, C12";
			// The final entry closes the table at exactly UpperRangeLimit.
			udtP[206].Freq = 699.325m;
			// The presets are loaded before the model is added, so the registry receives a model
			// whose table is already filled.
			objModel.LoadPresets(udtP);
			DRALAVIA.Program.PresetModels.add(ref objModel);
			// Clears the local reference after add, which takes it by ref; nothing later in the
			// method reads it.
			objModel = null;
		}

		/// <summary> Generates a preset receiver set for the Comtek BST-25 systems in use from 76 to 88 MHz.</summary>
		private static void Comtek_BST25()
		{
			// LowerRangeLimit 76.2 is the first generated preset and UpperRangeLimit 88 is the
			// last. IsBasicEdition is left at whatever clsSystem sets by default.
			clsSystem objModel = new clsSystem {LowerRangeLimit = 76.2m, UpperRangeLimit = 88, Make = "Comtek", Model = "BST-25", Range = "5/6", FreqStep = 0.125m};
			objModel.ModelID = new Guid("{DF283728-35B8-4eac-BA96-B21F31800B2E}");
			objModel.IsPrebuilt = true;

			// 121 slots hold 59 + 1 + 59 + 1 = 120 entries at indices 1 to 120.
			udtPresets[] udtP = new udtPresets[121];

			// Group 5 uses a 0.1 spacing. For example, i = 1 gives "5/1" at 76.2, and i = 59 gives
			// "5/59" at 76.2 + 58 × 0.1 = 82.0.
			for (int i = 1; i <= 59; i++)
			{
				udtP[i].Ch = "5/" + i;
				udtP[i].Freq = 76.2m + (i - 1) * 0.1m;
			}
			// 81.75 falls between "5/56" (81.7) and "5/57" (81.8). Because it is stored after the
			// whole group, the array is not in ascending frequency order.
			udtP[60].Ch = "5/5A";
			udtP[60].Freq = 81.75m;
			// Offsetting by 60 puts group 6 at indices 61 to 119. For example, i = 59 gives "6/59"
			// at 82.2 + 5.8 = 88.0, matching UpperRangeLimit.
			for (int i = 1; i <= 59; i++)
			{
				udtP[i + 60].Ch = "6/" + i;
				udtP[i + 60].Freq = 82.2m + (i - 1) * 0.1m;
			}
			// 87.75 falls between "6/56" (87.7) and "6/57" (87.8), again appended after its group.
			udtP[120].Ch = "6/6A";
			udtP[120].Freq = 87.75m;
			objModel.LoadPresets(udtP);
			DRALAVIA.Program.PresetModels.add(ref objModel);
			objModel = null;
		}

		/// <summary> Generates a preset receiver set for the Comtek BST-216 systems with narrow tuning configuration.</summary>
		private static void Comtek_BST216_Narrow()
		{
			// The limits are the first and last generated presets. With a 0.025 step, the 1 MHz
			// span from 216.0125 holds 40 channels.
			clsSystem objModel = new clsSystem {LowerRangeLimit = 216.0125m, UpperRangeLimit = 216.9875m, Bandwidth = 0.075m, IM3 = 0.039m, IM3tx3 = 0.029m, IM5 = 0.029m, Make = "Comtek", Model = "BST-216", Range = "Narrow", FreqStep = 0.025m};
            objModel.ModelID = new Guid("{c40b5555-bce3-4788-91be-8d7faf47b280}");
			objModel.IsPrebuilt = true;
			objModel.IsBasicEdition = false;

			// 1m / 0.025m = 40, so the array has 41 slots with index 0 unused. The size comes from
			// the fixed 1 MHz span, not from the limit properties.
			udtPresets[] udtP = new udtPresets[System.Convert.ToInt32(1m / 0.025m) + 1];

			// GetUpperBound(0) is 40, so the loop fills indices 1 to 40. For example, i = 40 gives
			// 216.0125 + 39 × 0.025 = 216.9875, equal to UpperRangeLimit.
			for (int i = 1; i <= udtP.GetUpperBound(0); i++)
			{
			    // Labels are the plain index as text, "1" to "40".
			    udtP[i].Ch = System.Convert.ToString(i);
			    udtP[i].Freq = 216.0125m + (i - 1) * 0.025m;
			}

			objModel.LoadPresets(udtP);
			DRALAVIA.Program.PresetModels.add(ref objModel);
			objModel = null;
		}

		/// <summary> Generates a preset receiver set for the Comtek BST-216 systems with wide tuning configuration.</summary>
		private static void Comtek_BST216_Wide()
		{
			// The range limits are assigned separately below instead of in the initializer. Both
			// values equal the first and last generated presets.
			clsSystem objModel = new clsSystem {Bandwidth = 0.099m, IM3 = 0.049m, IM3tx3 = 0.029m, IM5 = 0.039m, Make = "Comtek", Model = "BST-216", Range = "Wide", FreqStep = 0.05m};
            objModel.ModelID = new Guid("{0253c63b-35cd-4103-8d49-a5dad4a68bf2}");
			objModel.IsPrebuilt = true; objModel.IsBasicEdition = false;
			objModel.LowerRangeLimit = 216.025m;
			objModel.UpperRangeLimit = 216.975m;

			// 1m / 0.05m = 20 gives 21 slots; indices 1 to 20 are filled.
			udtPresets[] udtP = new udtPresets[System.Convert.ToInt32(1m / 0.05m) + 1];

			for (int i = 1; i <= udtP.GetUpperBound(0); i++)
			{
                // Adding 40 produces labels "41" to "60", which follow on from the narrow model's
                // "1" to "40".
                udtP[i].Ch = System.Convert.ToString(i + 40);
				// For example, i = 20 gives 216.025 + 19 × 0.05 = 216.975, equal to
				// UpperRangeLimit.
				udtP[i].Freq = 216.025m + (i - 1) * 0.05m;
			}

			objModel.LoadPresets(udtP);
			DRALAVIA.Program.PresetModels.add(ref objModel);
			objModel = null;
		}

		/// <summary> Generates a preset receiver set for the Listen LT-800 systems with narrow tuning configuration.</summary>
		private static void Listen_LT800_216_Narrow()
		{
		}

		/// <summary> Generates a preset receiver set for the Listen LT-800 216 systems with wide tuning configuration.</summary>
		private static void Listen_LT800_216_Wide()
		{
			// The bounds and step are held in locals so the model properties, the array size and
			// the frequency formula all use the same values.
			decimal LowerBound = 216.025m;
			decimal UpperBound = 216.975m;
			decimal FreqStep = 0.05m;
			clsSystem objModel = new clsSystem {LowerRangeLimit = LowerBound, UpperRangeLimit = UpperBound, Bandwidth = 0.099m, IM3 = 0.049m, IM3tx3 = 0.029m, IM5 = 0.039m, Make = "Listen", Model = "LT-800-216", Range = "Wide", FreqStep = FreqStep};
            objModel.ModelID = new Guid("{8AF7CB70-E5DE-4085-B0E5-13534AB0E0E3}");
			objModel.IsPrebuilt = true; objModel.IsBasicEdition = false;

			// (216.975 - 216.025) / 0.05 + 1 = 20, and adding 1 for the unused slot 0 gives 21. If
			// the span were not a whole number of steps, Convert.ToInt32 would round to the
			// nearest integer, with ties going to even.
			udtPresets[] udtP = new udtPresets[System.Convert.ToInt32((UpperBound - LowerBound) / FreqStep + 1) + 1];

			for (int i = 1; i <= udtP.GetUpperBound(0); i++)
			{
                int shift = 0;
                if (i > 8)
                {
                    shift = 1;
                }
                if (i > 13)
                {
                    shift = 2;
                }
				// 64 + i + shift is an ASCII code, and concatenating the char onto "2" yields
				// labels like "2A". For example, i = 9 gives 64 + 9 + 1 = 74, the code for 'J', so
				// the label is "2J".
				udtP[i].Ch = "2" + (char)(64 + i + shift);
				// Frequencies run from 216.025 at i = 1 to 216.975 at i = 20 in 0.05 steps.
				udtP[i].Freq = LowerBound + (i - 1) * FreqStep;
			}

			objModel.LoadPresets(udtP);
			DRALAVIA.Program.PresetModels.add(ref objModel);
			objModel = null;
		}

        /// <summary>
        /// Runs the two Wisycom group builders first, then makes three Create_Linear_Model calls.
        /// The calls differ only in the second and third strings, the two integer limits and the
        /// GUID string. The remaining arguments are identical: a 0.025 step, four zeros and true.
        /// </summary>
        private static void Create_Wisycom_Models()
        {
            Wisycom_960_US_Unlocked();
            Wisycom_960_US_Groups();

            // 25 / 1000m divides an int by a decimal, which promotes the result to decimal and
            // gives exactly 0.025. Integer division would have produced 0.
            Create_Linear_Model("Wisycom", "Band 1", "470-640", 470, 640, 25 / 1000m, 0m, 0m, 0m, 0m, true, "20ef632c-bf89-4a7c-b6b8-9f421dc3b8e5");
            Create_Linear_Model("Wisycom", "Band 2", "566-798", 566, 798, 25 / 1000m, 0m, 0m, 0m, 0m, true, "0db5c90c-68b5-47e7-8eb2-6551befb3823");
            Create_Linear_Model("Wisycom", "Band 3", "510-698", 510, 698, 25 / 1000m, 0m, 0m, 0m, 0m, true, "7a8c2e1d-b547-466d-bc86-2f65786d8b99");
        }
		#endregion
	}
}
