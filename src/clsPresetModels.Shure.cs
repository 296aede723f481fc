/*
 * Registers the built-in Shure preset models. Create_Shure_Models runs through a fixed list of
 * calls. Most models are written inline as Create_Linear_Model calls that take three strings, two
 * decimals, a 0.025 value, four more decimals, true and a GUID literal. The rest are handed to
 * named helper methods. Shure_SLX_J3_Groups shows the helper pattern: it fills one clsSystem with
 * limits, identity fields and a table of 72 fixed channel frequencies, loads the table into it,
 * then passes it to Program.PresetModels.add. The code shown shares no state between calls, since
 * each call builds and hands over its own model.
 */
using System;
using System.Web;

namespace DRALAVIA
{
	public partial class clsPresetModels
	{

		/// <summary>
		/// Calls run in the order written. Inline entries are interleaved with helpers such as
		/// Shure_UR_J5, Shure_ULXD_J50 and Shure_PSM1000_J8, which sit between inline entries of
		/// the same series. Every GUID literal in this method is distinct, even where two entries
		/// pass identical numbers.
		/// </summary>
		static void Create_Shure_Models()
		{
			#region "Original Models"

			///**********************UHF-R***************************
			Create_Linear_Model(
				"Shure", 
				"UHF-R",
				"G1",  
				470.125M,
				529.875M,  
				0.025M, 
				0.0M, 
				0.0M, 
				0.0M, 
				0.0M,
				true,
				"{3059E49A-53A1-406c-9706-2A108FA6926C}");
			
			// 518 and 578 are integer literals where neighbouring calls pass M-suffixed decimals;
			// the call accepts both and gets the same decimal values.
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"H4",
				518,
				578,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{FB6A1F38-BA25-435a-8E96-82C154B58745}");

			// Placed between H4 and L3 so that the helper's UHF-R entry is registered in sequence
			// with the inline ones.
			Shure_UR_J5();

			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"L3",
				638,
				697.875M,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{9C4B404E-01B6-4320-B7F9-F94ADCAA49F0}");
			
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"K4E",
				606.125M,
				665.875M,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{730EBE8C-D13E-4507-A31C-E9EF44651FB6}");

			
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"Q5",
				740,
				814,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{5843B0C8-FF6E-49f6-8AEA-A781C1506460}");

			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"Q9",
				740,
				806,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{35C7DE1A-69FA-40b1-BE1B-EC4073BBD5EA}");
			
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"A24",
				779.125M,
				805.875M,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{DDD713FC-BA6B-4A25-9614-1D4A6FFB6206}");
			
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"MA",
				782,
				810,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{43382c6c-69af-4b78-b624-40fa44b463f1}");
			
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"R9",
				790,
				865,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{F2A0735E-8093-4155-9955-844250063442}");
			
			// The UHF-R X1 pair is whole numbers, 944 and 952, while the PSM-900 and PSM-1000 X1
			// entries pass 944.125 and 951.875.
			Create_Linear_Model(
				"Shure",
				"UHF-R",
				"X1",
				944,
				952,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{2E1D5DE0-CDA4-426f-A3A2-24DC514A5DAA}");

			//**********************UA***************************
			Shure_UA();


			//**********************UB***************************
			Shure_UB();


			//**********************J4***************************
			Shure_J4();


			//**********************M4***************************
			Shure_M4();


			//**********************UC_UA***************************
			Shure_UC_UA();


			//**********************UC_UB***************************
			Shure_UC_UB();


			//**********************ULX_J1***************************
			Shure_ULX_J1_Groups();
			
			//**********************ULX_M1***************************
			Shure_ULX_M1_Groups();


			//**********************ULX_G3***************************

			Shure_ULX_G3_Groups();
			// ULX is registered as group tables for J1, M1 and G3 first, then as All entries for
			// J1, M1, M2 and G3; M2 appears here only as an All entry.
			Shure_ULX_J1_All();
			Shure_ULX_M1_All();
			Shure_ULX_M2_All();
			Shure_ULX_G3_All();
			
			//**********************ULXD4****************************	
			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"G50",
				470.125M,
				534M,
				0.025M,
				0.325M, 
				0.074M, 
				-1, 
				-1,
				true,
				"{BF47D073-E03F-47D9-81E2-DF46C4C0F707}");

			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"H50",
				534.125M,
				597.875M,
				0.025M,
				0.325M,
				0.074M,
				-1,
				-1,
				true,
				"{0235DB6C-6CE4-4688-A339-229B59A51C29}");

			Shure_ULXD_J50();
			
			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"L50",
				632,
				696,
				0.025M,
				0.325M,
				0.074M,
				-1,
				-1,
				true,
				"{52F1149A-03B3-4394-9960-0050E77C26BB}");
			// X50 passes the same 925.125 to 931.875 pair as the PSM-900 and PSM-1000 X2 entries;
			// the model strings, the trailing decimals and the GUIDs are what tell them apart.
			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"X50",
				925.125M,
				931.875M,
				0.025M,
				0.325M,
				0.074M,
				-1,
				-1,
				true,
				"{EF49BED6-FC6A-474E-A235-961708413518}");
			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"V50",
				174.125M,
				215.825M,
				0.025M,
				0.325M,
				0.074M,
				-1,
				-1,
				true,
				"{F2AEE32D-A9E6-4AD6-A44D-C901E2FCABEC}");
			// 90245e-2M is decimal exponent notation: 90245 × 10^-2 = 902.45, and 92755e-2M =
			// 927.55. The pair is the same kind of value as the others, only written in scaled
			// form.
			Create_Linear_Model(
				"Shure",
				"ULXD4",
				"X52",
				90245e-2M, 
				92755e-2M,
				0.025M,
				0.325M,
				0.074M,
				-1,
				-1,
				true,
				"{98FCCDCC-1AB2-46B5-BDE1-B39A60348E0C}");


			//**********************AD4D_G57****************************
			Shure_AD_G57_US();


			//***********************AD4D_X55*****************************
			Shure_AD_X55();

			
			//**********************SLX-J3***************************
			Shure_SLX_J3_Groups();


			//**********************SLX-L4***************************
			Shure_SLX_L4_Groups();


			//**********************SLX-H5***************************
			Shure_SLX_H5_Groups();
			

			//**********************SLX-P4***************************
			Shure_SLX_P4_Groups();		

			//**********************SLX-G4***************************
			Shure_SLX_G4_Groups();


			//**********************SLX-G5***************************
			Shure_SLX_G5_Groups();

			//**********************SLX-R5***************************
			Shure_SLX_R5_Groups();


			// The R5 group helper is followed by a separate inline "R5 All" entry from 800.1 to
			// 819.9. Of the SLX series, only R5 gets an inline All entry in this method.
			Create_Linear_Model(
				"Shure",
				"SLX",
				"R5 All",
				800.1M,
				819.9M,
				0.025M,
				0.0M,
				0.0M,
				0.0M,
				0.0M,
				true,
				"{77AEE681-D2B4-4785-A3BE-ECBDAD9B21DA}");
			//**********************PSM200***************************
			PSM200();
						

			//**********************PSM300_G20***************************
			PSM300_G20();
						

			//**********************PSM300_J13***************************
			PSM300_J13();
						

			//**********************PSM300_K12***************************
			PSM300_K12();
						

			//**********************PSM400***************************
			PSM400();
						

			//**********************PSM400_X1_G3A***************************
			PSM400_X1();
						

			//**********************PSM600***************************
			PSM600();
						

			//**********************PSM700_500***************************
			PSM700_500();


			//**********************PSM700_600***************************
			PSM700_600();
						

			//**********************PSM700_700***************************
			PSM700_700();
						
			
			//**********************PSM700_800***************************
			PSM700_800();
						
			
			//**********************PSM900***************************
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"G6",
				470.125M,
				505.875M,
				0.025M,
				0.374M, 
				0.149M, 
				0.049M, 
				0.049M,
				true,
				"{0e121824-77cb-40f7-b2f1-32b69b962bdb}");
			
			// The PSM-900 and PSM-1000 entries pass 0.374, 0.149, 0.049 and 0.049 after the 0.025
			// value. This set differs from both the all-zero UHF-R set and the ULXD4 set.
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"G7",
				506.125M,
				541.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{12bf4b0b-0716-435b-afd6-d1f1921902f2}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"K1",
				596.125M,
				631.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{ff3e3322-1247-4769-9181-10a97965776b}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"L6",
				656.125M,
				691.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{a7d8dd5c-d727-40e9-a74b-2eaf068d1d60}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"X1",
				944.125M,
				951.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{4C40C466-79EE-48E1-A6F9-1CD4BB31E087}");
			
			// Same numbers as the PSM-1000 X2 entry below; only the model string and GUID differ.
			Create_Linear_Model(
				"Shure",
				"PSM-900",
				"X2",
				925.125M,
				931.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{80B54FC7-7D08-4C1B-A521-729FFFDC8159}");
			
			
			//**********************PSM1000***************************
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"G10",
				470.125M,
				541.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{E0FBA8C8-1B15-46B2-B9F5-A4C5D1EFB462}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"H8Z",
				518.125M,
				541.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{650DEDE8-6225-4697-BA75-535B9D17C400}");

			// Sits between H8Z and J8E, keeping the PSM-1000 J8 entry in sequence with the inline
			// ones.
			Shure_PSM1000_J8();
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"J8E",
				554.125M,
				625.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{C71F07D9-0AC4-4B0D-83A9-95892428DEA9}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"K10E",
				596.125M,
				667.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{D2A3D151-FB4D-451C-B36E-2E757AE5EC3A}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"L8",
				626.125M,
				697.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{F3EF5428-8F5D-4489-9E35-2BD999605689}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"X1",
				944.125M,
				951.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{79DF66ED-2970-4627-86C7-0B6034304A68}");
			
			Create_Linear_Model(
				"Shure",
				"PSM-1000",
				"X2",
				925.125M,
				931.875M,
				0.025M,
				0.374M,
				0.149M,
				0.049M,
				0.049M,
				true,
				"{65B7EDED-1924-4396-959D-F5033E137417}");
			
			
			//**********************PGX_L5***************************
			Shure_PGX_L5_Groups();


			//**********************PGX_J6***************************
			Shure_PGX_J6_Groups();


			//**********************PGX_H6***************************
			Shure_PGX_H6_Groups();
			

			//**********************PGXD_X8***************************
			Shure_PGXD_X8_Groups();
			
			#endregion //origianl models
		}

		/// <summary>
		/// Builds the SLX "J3 Groups" preset model from a fixed table of six groups of twelve
		/// channels and registers it. The steps run in this order: set limits and identity on a new
		/// clsSystem, fill the table, pass it to LoadPresets, then add the system to
		/// Program.PresetModels.
		/// </summary>
		static void Shure_SLX_J3_Groups()
		{
			clsSystem IASsys = new clsSystem();

			// The limits match the table's extremes. 572.2 is G3,C1, the lowest frequency listed,
			// and 595.8 is G6,C12, the highest. Moving a table entry past either end leaves it
			// outside these limits unless they are changed with it.
			IASsys.LowerRangeLimit = 572.2M;
			IASsys.UpperRangeLimit = 595.8M;
			IASsys.Make = "Shure";
			IASsys.Model = "SLX";
			IASsys.Range = "J3 Groups";
			// Fixed GUID, so this model has the same ModelID on every run.
			IASsys.ModelID = new Guid("{711b0e0b-37ff-416f-8926-c32a98d5e048}");
			IASsys.IsPrebuilt = true;
			IASsys.IsBasicEdition = true;

			// Sized 72 + 1 so preset numbers 1 to 72 index the array directly; slot 0 is never
			// assigned and keeps its default value. Writing fields straight into elements works
			// because the array elements already exist, as they do for a value type.
			udtPresets[] Presets = new udtPresets[72 + 1];

			// The index for group g, channel c is (g - 1) × 12 + c, so G1,C1 is 1 and G2,C1 is 13.
			// Ch holds the label as "G" plus group, a comma, then "C" plus channel. Within every
			// group, frequencies rise with channel number.
			Presets[1].Ch = "G1,C1";
			Presets[1].Freq = 572.400M;
			Presets[2].Ch = "G1,C2";
			Presets[2].Freq = 575.500M;
			Presets[3].Ch = "G1,C3";
			Presets[3].Freq = 577.575M;
			Presets[4].Ch = "G1,C4";
			Presets[4].Freq = 579.050M;
			Presets[5].Ch = "G1,C5";
			Presets[5].Freq = 581.425M;
			Presets[6].Ch = "G1,C6";
			Presets[6].Freq = 583.200M;
			Presets[7].Ch = "G1,C7";
			Presets[7].Freq = 586.450M;
			Presets[8].Ch = "G1,C8";
			Presets[8].Freq = 587.650M;
			Presets[9].Ch = "G1,C9";
			Presets[9].Freq = 589.275M;
			Presets[10].Ch = "G1,C10";
			Presets[10].Freq = 591.775M;
			Presets[11].Ch = "G1,C11";
			Presets[11].Freq = 593.500M;
			Presets[12].Ch = "G1,C12";
			Presets[12].Freq = 594.750M;

			Presets[13].Ch = "G2,C1";
			Presets[13].Freq = 573.250M;
			Presets[14].Ch = "G2,C2";
			Presets[14].Freq = 574.500M;
			Presets[15].Ch = "G2,C3";
			Presets[15].Freq = 576.225M;
			Presets[16].Ch = "G2,C4";
			Presets[16].Freq = 578.725M;
			Presets[17].Ch = "G2,C5";
			Presets[17].Freq = 580.350M;
			Presets[18].Ch = "G2,C6";
			Presets[18].Freq = 581.550M;
			Presets[19].Ch = "G2,C7";
			Presets[19].Freq = 584.800M;
			Presets[20].Ch = "G2,C8";
			Presets[20].Freq = 586.575M;
			Presets[21].Ch = "G2,C9";
			Presets[21].Freq = 588.950M;
			Presets[22].Ch = "G2,C10";
			Presets[22].Freq = 590.425M;
			Presets[23].Ch = "G2,C11";
			Presets[23].Freq = 592.500M;
			Presets[24].Ch = "G2,C12";
			Presets[24].Freq = 595.600M;

			// G3,C1 is index (3 - 1) × 12 + 1 = 25. Its 572.200 is the lowest frequency in the
			// table and equals LowerRangeLimit.
			Presets[25].Ch = "G3,C1";
			Presets[25].Freq = 572.200M;
			Presets[26].Ch = "G3,C2";
			Presets[26].Freq = 573.675M;
			Presets[27].Ch = "G3,C3";
			Presets[27].Freq = 574.800M;
			Presets[28].Ch = "G3,C4";
			Presets[28].Freq = 576.450M;
			Presets[29].Ch = "G3,C5";
			Presets[29].Freq = 577.750M;
			Presets[30].Ch = "G3,C6";
			Presets[30].Freq = 580.200M;
			Presets[31].Ch = "G3,C7";
			Presets[31].Freq = 582.325M;
			Presets[32].Ch = "G3,C8";
			Presets[32].Freq = 586.225M;
			Presets[33].Ch = "G3,C9";
			Presets[33].Freq = 588.525M;
			Presets[34].Ch = "G3,C10";
			Presets[34].Freq = 590.575M;
			Presets[35].Ch = "G3,C11";
			Presets[35].Freq = 593.600M;
			Presets[36].Ch = "G3,C12";
			Presets[36].Freq = 595.575M;

			Presets[37].Ch = "G4,C1";
			Presets[37].Freq = 573.775M;
			Presets[38].Ch = "G4,C2";
			Presets[38].Freq = 576.500M;
			Presets[39].Ch = "G4,C3";
			Presets[39].Freq = 578.200M;
			Presets[40].Ch = "G4,C4";
			Presets[40].Freq = 579.600M;
			Presets[41].Ch = "G4,C5";
			Presets[41].Freq = 580.700M;
			Presets[42].Ch = "G4,C6";
			Presets[42].Freq = 582.250M;
			Presets[43].Ch = "G4,C7";
			Presets[43].Freq = 583.500M;
			Presets[44].Ch = "G4,C8";
			Presets[44].Freq = 587.100M;
			Presets[45].Ch = "G4,C9";
			Presets[45].Freq = 589.425M;
			Presets[46].Ch = "G4,C10";
			Presets[46].Freq = 591.450M;
			Presets[47].Ch = "G4,C11";
			Presets[47].Freq = 592.775M;
			Presets[48].Ch = "G4,C12";
			Presets[48].Freq = 594.900M;

			Presets[49].Ch = "G5,C1";
			Presets[49].Freq = 573.100M;
			Presets[50].Ch = "G5,C2";
			Presets[50].Freq = 575.225M;
			Presets[51].Ch = "G5,C3";
			Presets[51].Freq = 576.550M;
			Presets[52].Ch = "G5,C4";
			Presets[52].Freq = 578.575M;
			Presets[53].Ch = "G5,C5";
			Presets[53].Freq = 580.900M;
			Presets[54].Ch = "G5,C6";
			Presets[54].Freq = 584.500M;
			Presets[55].Ch = "G5,C7";
			Presets[55].Freq = 585.750M;
			Presets[56].Ch = "G5,C8";
			Presets[56].Freq = 587.300M;
			Presets[57].Ch = "G5,C9";
			Presets[57].Freq = 588.400M;
			Presets[58].Ch = "G5,C10";
			Presets[58].Freq = 589.750M;
			Presets[59].Ch = "G5,C11";
			Presets[59].Freq = 591.500M;
			Presets[60].Ch = "G5,C12";
			Presets[60].Freq = 594.225M;

			// The G6 block runs from index 61 to 72. G6,C12 at 5 × 12 + 12 = 72 fills the last
			// slot the array has, and its 595.800 equals UpperRangeLimit.
			Presets[61].Ch = "G6,C1";
			Presets[61].Freq = 572.425M;
			Presets[62].Ch = "G6,C2";
			Presets[62].Freq = 574.400M;
			Presets[63].Ch = "G6,C3";
			Presets[63].Freq = 577.425M;
			Presets[64].Ch = "G6,C4";
			Presets[64].Freq = 579.475M;
			Presets[65].Ch = "G6,C5";
			Presets[65].Freq = 581.775M;
			Presets[66].Ch = "G6,C6";
			Presets[66].Freq = 585.675M;
			Presets[67].Ch = "G6,C7";
			Presets[67].Freq = 587.800M;
			Presets[68].Ch = "G6,C8";
			Presets[68].Freq = 590.250M;
			Presets[69].Ch = "G6,C9";
			Presets[69].Freq = 591.550M;
			Presets[70].Ch = "G6,C10";
			Presets[70].Freq = 593.200M;
			Presets[71].Ch = "G6,C11";
			Presets[71].Freq = 594.325M;
			Presets[72].Ch = "G6,C12";
			Presets[72].Freq = 595.800M;

			// LoadPresets receives the whole array, slot 0 included.
			IASsys.LoadPresets(Presets);
			// add takes the system by ref; the local is then set to null and not read again.
			Program.PresetModels.add(ref IASsys);
			IASsys = null;
		}
	}
}
