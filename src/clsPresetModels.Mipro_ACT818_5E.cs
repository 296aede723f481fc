/*
 * Builds one prebuilt preset model and registers it with the program. The model is a clsSystem
 * with a tuning range of 482 to 542, a step of 0.025 and make, model and range labels. It gets a
 * fixed ModelID and two true flags. A one-based array of udtPresets pairs a G/C label with each
 * frequency and is handed to LoadPresets. Only after that is the finished object passed to
 * Program.PresetModels.add, so the model is complete before it is registered.
 */
using System;
using System.Windows.Forms;

namespace DRALAVIA
{
	 public partial class clsPresetModels
	{
		#region Mipro ACT818/828 5E Groups



			/// <summary>
			/// Takes no arguments and returns nothing; its only lasting effect is the add call near
			/// the end, so calling it twice would hand two separately built objects with the same
			/// ModelID to add.
			/// </summary>
			private static void Mipro_ACT818_5E_Groups()
			{
				clsSystem sys;

				// A fresh clsSystem is created on every call, so nothing set here leaks between
				// calls.
				sys = new clsSystem();
				{
					// withBlock holds the same reference as sys, so every setting made through it
					// is on the object later passed to LoadPresets and add.
					var withBlock = sys;
					// Lower and upper limits bracket every frequency in the table: the first entry
					// sits exactly on 482 and the last exactly on 542.
					withBlock.LowerRangeLimit = 482;
					withBlock.UpperRangeLimit = 542;
					// The M suffix makes these decimal literals, so 0.025 and the frequencies
					// below are stored exactly rather than as rounded binary fractions. Preset
					// frequencies here fall on this step from the lower limit, for example 482.475
					// is 19 steps of 0.025 above 482.
					withBlock.FreqStep = 0.025M;
					// Kept as a decimal like the step and limits; the value is given as it stands.
					withBlock.Bandwidth = 0.599M;
					// Make, Model and Range are plain text labels for this entry; Range carries
					// the "5E Groups" name that sets this table apart.
					withBlock.Make = "Mipro";
					withBlock.Model = "ACT-818/828";
					withBlock.Range = "5E Groups";
					// A literal GUID gives the model the same ModelID on every run, unlike
					// Guid.NewGuid; the braced string form is one the Guid(string) constructor
					// accepts.
					withBlock.ModelID = new Guid("{E18735E3-3685-40DD-A84F-0D46347CA1A4}");
					// Both flags are set to true for this model; their effect is decided outside
					// this method.
					withBlock.IsPrebuilt = true;
					withBlock.IsBasicEdition = true;

					// 208 slots for 207 entries because the table is filled from index 1; slot 0
					// is never assigned. Assigning presets[n].Ch without creating an element first
					// only compiles for a value type, so udtPresets is a struct and slot 0 keeps
					// its default, with Freq 0 and Ch null. Adding an entry means raising the size
					// so the highest index stays below the length.
					udtPresets[] presets = new udtPresets[208]; 


					// Entries are numbered in ascending frequency order, not grouped by label.
					// Each Ch is a text label of the form "G<n>, C<n>"; some add further
					// "G<n>/C<n>" pairs for other labels on the same frequency.
					presets[1].Ch = "G17, C1";
					// The integer literal 482 converts implicitly to decimal and equals
					// LowerRangeLimit, so this entry sits on the lower edge of the range.
					presets[1].Freq = 482;
                    	
					// Example of a shared frequency: 482.15 carries both "G2, C1" and "G9/C1" in
					// one entry instead of two array slots.
					presets[2].Ch = "G2, C1, G9/C1";
					presets[2].Freq = 482.15M;

					presets[3].Ch = "G10, C1";
					presets[3].Freq = 482.2M;

					presets[4].Ch = "G12, C1";
					presets[4].Freq = 482.25M;

					presets[5].Ch = "G8, C1";
					presets[5].Freq = 482.4M;

					presets[6].Ch = "G4, C1, G15/C1";
					presets[6].Freq = 482.475M;

					presets[7].Ch = "G13, C1";
					presets[7].Freq = 482.5M;

					presets[8].Ch = "G6, C1";
					presets[8].Freq = 482.675M;

					presets[9].Ch = "G5, C1";
					presets[9].Freq = 482.7M;

					presets[10].Ch = "G3, C1";
					presets[10].Freq = 482.875M;

					presets[11].Ch = "G1, C1";
					presets[11].Freq =  483.05M;	

					presets[12].Ch = "G12, C2";
					presets[12].Freq = 483.075M;

					presets[13].Ch = "G10, C2";
					presets[13].Freq = 483.2M;

					presets[14].Ch = "G15, C2";
					presets[14].Freq = 483.275M;

					presets[15].Ch = "G14, C1";
					presets[15].Freq = 483.55M;

					presets[16].Ch = "G7, C1";
					presets[16].Freq = 483.6M;

					presets[17].Ch = "G6, C2, G16/C1";
					presets[17].Freq = 483.675M;

					presets[18].Ch = "G5, C2";
					presets[18].Freq = 483.7M;

					presets[19].Ch = "G11, C1";
					presets[19].Freq = 483.825M;

					presets[20].Ch = "G3, C2";
					presets[20].Freq = 483.925M;

					presets[21].Ch = "G1, C2";
					presets[21].Freq = 484.05M;

					presets[22].Ch = "G9, C2";
					presets[22].Freq = 484.125M;

					// This entry and the next both have Freq 484.375 but keep separate labels, so
					// the table has two slots with the same frequency rather than one combined
					// label.
					presets[23].Ch = "G14, C2";
					presets[23].Freq = 484.375M;

					presets[24].Ch = "G8, C2";
					presets[24].Freq = 484.375M;

					presets[25].Ch = "G16, C2";
					presets[25].Freq = 484.475M;

					presets[26].Ch = "G7, C2";
					presets[26].Freq = 484.6M;

					presets[27].Ch = "G11, C2";
					presets[27].Freq = 484.625M;

					presets[28].Ch = "G2, C2";
					presets[28].Freq = 484.75M;

					presets[29].Ch = "G13, C2";
					presets[29].Freq = 484.9M;

					presets[30].Ch = "G4, C2";
					presets[30].Freq = 485M;

					presets[31].Ch = "G10, C3";
					presets[31].Freq = 485.85M;

					presets[32].Ch = "G6, C3";
					presets[32].Freq = 486.125M;

					presets[33].Ch = "G15, C3";
					presets[33].Freq = 486.475M;

					presets[34].Ch = "G1, C3";
					presets[34].Freq = 486.5M;

					presets[35].Ch = "G13, C3";
					presets[35].Freq = 486.6M;

					presets[36].Ch = "G12, C3";
					presets[36].Freq = 486.725M;

					presets[37].Ch = "G2, C3";
					presets[37].Freq = 486.8M;

					presets[38].Ch = "G7, C3";
					presets[38].Freq = 487.05M;

					presets[39].Ch = "G8, C3";
					presets[39].Freq = 487.275M;

					// Another combined label: the G15 and G16 pairs share 487.675 in a single
					// slot.
					presets[40].Ch = "G15, C4, G16/C3";
					presets[40].Freq = 487.675M;

					presets[41].Ch = "G13, C4";
					presets[41].Freq = 487.8M;

					presets[42].Ch = "G11, C3";
					presets[42].Freq = 487.825M;

					presets[43].Ch = "G12, C4";
					presets[43].Freq = 487.95M;

					presets[44].Ch = "G4, C3, G14/C3";
					presets[44].Freq = 488.025M;

					presets[45].Ch = "G9, C3";
					presets[45].Freq = 488.525M;

					presets[46].Ch = "G16, C4";
					presets[46].Freq = 488.875M;

					presets[47].Ch = "G11, C4";
					presets[47].Freq = 489.025M;

					presets[48].Ch = "G14, C4, G15/C5";
					presets[48].Freq = 489.275M;

					presets[49].Ch = "G12, C5";
					presets[49].Freq = 489.725M;

					presets[50].Ch = "G3, C3";
					presets[50].Freq = 489.85M;

					presets[51].Ch = "G5, C3";
					presets[51].Freq = 489.95M;

					presets[52].Ch = "G6, C4";
					presets[52].Freq = 490.2M;

					presets[53].Ch = "G2, C4";
					presets[53].Freq = 490.4M;

					presets[54].Ch = "G16, C5";
					presets[54].Freq = 490.475M;

					presets[55].Ch = "G1, C4";
					presets[55].Freq =  490.575M;

					presets[56].Ch = "G11, C5";
					presets[56].Freq = 490.625M;

					presets[57].Ch = "G14, C5";
					presets[57].Freq = 491.025M;

					presets[58].Ch = "G7, C4";
					presets[58].Freq = 491.125M;

					presets[59].Ch = "G15, C6";
					presets[59].Freq = 491.275M;

					presets[60].Ch = "G3, C4";
					presets[60].Freq = 491.35M;

					presets[61].Ch = "G13, C5";
					presets[61].Freq = 491.5M;

					presets[62].Ch = "G12, C6";
					presets[62].Freq = 492.025M;

					presets[63].Ch = "G4, C4";
					presets[63].Freq = 492.1M;

					presets[64].Ch = "G13, C6";
					presets[64].Freq = 492.3M;

					presets[65].Ch = "G5, C4";
					presets[65].Freq = 492.4M;

					presets[66].Ch = "G16, C6";
					presets[66].Freq = 492.475M;

					presets[67].Ch = "G11, C6";
					presets[67].Freq = 492.625M;

					presets[68].Ch = "G14, C6";
					presets[68].Freq = 493.325M;

					presets[69].Ch = "G9, C4";
					presets[69].Freq = 493.525M;

					presets[70].Ch = "G3, C5";
					presets[70].Freq = 493.8M;

					presets[71].Ch = "G15, C7";
					presets[71].Freq = 493.85M;

					presets[72].Ch = "G13, C7";
					presets[72].Freq = 494.175M;

					presets[73].Ch = "G10, C4";
					presets[73].Freq = 494.2M;

					presets[74].Ch = "G8, C4";
					presets[74].Freq = 494.35M;

					// The G11 and G12 pairs share 495.2 in one slot; the Ch text is the only place
					// this sharing is recorded.
					presets[75].Ch = "G11, C7, G12/C7";
					presets[75].Freq = 495.2M;

					presets[76].Ch = "G8, C5";
					presets[76].Freq = 495.875M;

					presets[77].Ch = "G14, C7";
					presets[77].Freq = 496.1M;

					presets[78].Ch = "G10, C5";
					presets[78].Freq = 496.175M;

					presets[79].Ch = "G9, C5";
					presets[79].Freq = 496.5M;

					presets[80].Ch = "G15, C8";
					presets[80].Freq = 496.825M;

					presets[81].Ch = "G5, C5";
					presets[81].Freq = 497.75M;

					presets[82].Ch = "G16, C7";
					presets[82].Freq = 498.025M;

					presets[83].Ch = "G16, C8";
					presets[83].Freq = 499.05M;

					presets[84].Ch = "G14, C8";
					presets[84].Freq = 499.275M;

					presets[85].Ch = "G11, C8";
					presets[85].Freq = 500.175M;

					presets[86].Ch = "G14, C9";
					presets[86].Freq = 500.325M;

					presets[87].Ch = "G6, C5";
					presets[87].Freq = 500.625M;

					presets[88].Ch = "G10, C6";
					presets[88].Freq = 500.825M;

					presets[89].Ch = "G1, C5";
					presets[89].Freq = 501M;

					presets[90].Ch = "G4, C5";
					presets[90].Freq = 501.175M;

					presets[91].Ch = "G7, C5";
					presets[91].Freq = 501.55M;

					presets[92].Ch = "G13, C8";
					presets[92].Freq = 502.95M;

					presets[93].Ch = "G15, C9";
					presets[93].Freq = 503.175M;

					presets[94].Ch = "G11, C9";
					presets[94].Freq = 503.55M;

					presets[95].Ch = "G12, C8";
					presets[95].Freq = 504.325M; 

					presets[96].Ch = "G2, C5";
					presets[96].Freq = 504.35M;

					presets[97].Ch = "G16, C9";
					presets[97].Freq = 504.375M;

					presets[98].Ch = "G13, C9";
					presets[98].Freq = 504.4M;

					presets[99].Ch = "G2, C6";
					presets[99].Freq = 505.85M;

					presets[100].Ch = "G15, C10";
					presets[100].Freq = 506.55M;

					presets[101].Ch = "G14, C10";
					presets[101].Freq = 506.575M;

					presets[102].Ch = "G6, C6";
					presets[102].Freq = 506.7M;

					presets[103].Ch = "G8, C6";
					presets[103].Freq = 506.875M;

					presets[104].Ch = "G1, C6";
					presets[104].Freq = 507.075M;

					presets[105].Ch = "G7, C6";
					presets[105].Freq = 507.625M;

					presets[106].Ch = "G13, C10";
					presets[106].Freq = 507.675M;

					presets[107].Ch = "G16, C10";
					presets[107].Freq = 507.75M;

					presets[108].Ch = "G4, C6";
					presets[108].Freq = 508.725M;

					presets[109].Ch = "G3, C6";
					presets[109].Freq = 508.925M;

					presets[110].Ch = "G9, C6";
					presets[110].Freq = 509.625M;

					// G17 labels sit at 482, 512 and 542, the lower limit, the exact midpoint
					// ((482 + 542) / 2 = 512) and the upper limit.
					presets[111].Ch = "G17, C2";
					presets[111].Freq = 512M;

					presets[112].Ch = "G11, C10";
					presets[112].Freq = 513.3M;

					presets[113].Ch = "G3, C7";
					presets[113].Freq = 514.375M;

					presets[114].Ch = "G2, C7";
					presets[114].Freq = 514.6M;

					presets[115].Ch = "G5, C6";
					presets[115].Freq = 514.65M;

					presets[116].Ch = "G9, C7";
					presets[116].Freq = 515.075M;

					presets[117].Ch = "G11, C11";
					presets[117].Freq = 515.1M;

					presets[118].Ch = "G10, C7";
					presets[118].Freq = 515.3M;

					presets[119].Ch = "G6, C7";
					presets[119].Freq = 515.775M;

					presets[120].Ch = "G8, C7";
					presets[120].Freq = 515.95M;

					presets[121].Ch = "G1, C7";
					presets[121].Freq = 516.15M;

					presets[122].Ch = "G7, C7";
					presets[122].Freq = 516.7M;

					presets[123].Ch = "G16, C11";
					presets[123].Freq = 516.725M;

					// A combined label whose pairs have different C numbers: "G11, C12" and
					// "G12/C9" share 517.475.
					presets[124].Ch = "G11, C12, G12/C9";
					presets[124].Freq = 517.475M;

					presets[125].Ch = "G5, C7";
					presets[125].Freq = 517.55M;

					presets[126].Ch = "G15, C11";
					presets[126].Freq = 517.7M;

					presets[127].Ch = "G14, C11";
					presets[127].Freq = 518M; 

					presets[128].Ch = "G11, C13";
					presets[128].Freq = 518.875M;

					presets[129].Ch = "G16, C12";
					presets[129].Freq = 518.9M; 
 
					presets[130].Ch = "G12, C10";
					presets[130].Freq = 519.95M;

					presets[131].Ch = "G13, C11";
					presets[131].Freq = 520.175M;

					presets[132].Ch = "G8, C8";
					presets[132].Freq = 522.025M;

					presets[133].Ch = "G15, C12";
					presets[133].Freq = 522.675M;

					presets[134].Ch = "G14, C12";
					presets[134].Freq = 522.7M;

					presets[135].Ch = "G10, C8";
					presets[135].Freq = 523.1M;

					presets[136].Ch = "G16, C13";
					presets[136].Freq = 523.875M;

					presets[137].Ch = "G15, C13";
					presets[137].Freq = 524.85M;

					presets[138].Ch = "G11, C14";
					presets[138].Freq = 525.225M;

					presets[139].Ch = "G2, C8";
					presets[139].Freq = 525.9M;

					presets[140].Ch = "G14, C13";
					presets[140].Freq = 526.525M;

					presets[141].Ch = "G6, C8";
					presets[141].Freq = 526.775M;

					presets[142].Ch = "G4, C7";
					presets[142].Freq = 526.85M;

					presets[143].Ch = "G13, C12";
					presets[143].Freq = 526.95M;

					presets[144].Ch = "G1, C8";
					presets[144].Freq = 527.15M;

					presets[145].Ch = "G3, C8";
					presets[145].Freq = 527.5M;

					presets[146].Ch = "G7, C8";
					presets[146].Freq = 527.7M;

					presets[147].Ch = "G12, C11";
					presets[147].Freq = 528M;

					presets[148].Ch = "G6, C9";
					presets[148].Freq = 528.3M;

					presets[149].Ch = "G1, C9";
					presets[149].Freq = 528.675M;

					presets[150].Ch = "G4, C8";
					presets[150].Freq = 528.825M;

					presets[151].Ch = "G5, C8";
					presets[151].Freq = 529.2M;

					presets[152].Ch = "G7, C9";
					presets[152].Freq = 529.225M;

					presets[153].Ch = "G16, C14";
					presets[153].Freq = 529.65M;

					presets[154].Ch = "G12, C12";
					presets[154].Freq = 530.075M;

					presets[155].Ch = "G9, C8";
					presets[155].Freq = 530.2M;

					presets[156].Ch = "G3, C9";
					presets[156].Freq = 530.475M;

					presets[157].Ch = "G11, C15";
					presets[157].Freq = 531M;

					presets[158].Ch = "G2, C9";
					presets[158].Freq = 531.05M;

					presets[159].Ch = "G12, C13";
					presets[159].Freq = 531.475M;

					presets[160].Ch = "G10, C9";
					presets[160].Freq = 532.4M;

					presets[161].Ch = "G8, C9";
					presets[161].Freq = 532.45M;

					presets[162].Ch = "G9, C9";
					presets[162].Freq = 532.65M;

					presets[163].Ch = "G15, C14";
					presets[163].Freq = 533.425M;

					presets[164].Ch = "G5, C9";
					presets[164].Freq = 533.55M;

					presets[165].Ch = "G9, C10";
					presets[165].Freq = 534.15M;

					presets[166].Ch = "G15, C15";
					presets[166].Freq = 534.8M;

					presets[167].Ch = "G13, C13";
					presets[167].Freq = 534.925M;

					presets[168].Ch = "G6, C10";
					presets[168].Freq = 535.375M;

					presets[169].Ch = "G3, C10, G4/C9";
					presets[169].Freq = 535.475M;

					presets[170].Ch = "G10, C10";
					presets[170].Freq = 535.6M;

					presets[171].Ch = "G1, C10";
					presets[171].Freq = 535.75M;

					presets[172].Ch = "G15, C16";
					presets[172].Freq = 535.775M;

					presets[173].Ch = "G7, C10";
					presets[173].Freq = 536.3M;

					presets[174].Ch = "G8, C10";
					presets[174].Freq = 536.525M;

					presets[175].Ch = "G4, C10";
					presets[175].Freq = 537M;

					presets[176].Ch = "G14, C14";
					presets[176].Freq = 537.25M;

					presets[177].Ch = "G2, C10";
					presets[177].Freq = 537.75M;

					// Shared slot at 537.95 for "G12, C14" and "G16/C15"; the ascending order of
					// the table still holds around it (537.75 before, 538.275 after).
					presets[178].Ch = "G12, C14, G16/C15";
					presets[178].Freq = 537.95M;

					presets[179].Ch = "G6, C11";
					presets[179].Freq = 538.275M;

					presets[180].Ch = "G5, C10";
					presets[180].Freq = 538.4M;

					presets[181].Ch = "G1, C11";
					presets[181].Freq = 538.65M;

					presets[182].Ch = "G13, C14";
					presets[182].Freq = 538.8M;

					presets[183].Ch = "G8, C11";
					presets[183].Freq = 538.975M;

					presets[184].Ch = "G7, C11";
					presets[184].Freq = 539.2M;

					presets[185].Ch = "G14, C15";
					presets[185].Freq = 539.25M;

					presets[186].Ch = "G10, C11";
					presets[186].Freq = 539.75M;

					presets[187].Ch = "G3, C11";
					presets[187].Freq = 539.875M;

					presets[188].Ch = "G8, C12";
					presets[188].Freq = 539.975M;

					presets[189].Ch = "G9, C11";
					presets[189].Freq = 540.075M;

					presets[190].Ch = "G6, C12";
					presets[190].Freq = 540.25M;

					presets[191].Ch = "G11, C16";
					presets[191].Freq = 540.325M;

					presets[192].Ch = "G5, C11";
					presets[192].Freq = 540.35M;

					presets[193].Ch = "G4, C11";
					presets[193].Freq = 540.525M;

					presets[194].Ch = "G1, C12";
					presets[194].Freq = 540.625M;

					presets[195].Ch = "G14, C16";
					presets[195].Freq = 540.675M;

					presets[196].Ch = "G12, C15";
					presets[196].Freq = 540.775M;

					presets[197].Ch = "G2, C11";
					presets[197].Freq = 540.8M;

					presets[198].Ch = "G13, C15";
					presets[198].Freq = 540.925M;

					presets[199].Ch = "G9, C12";
					presets[199].Freq = 541.125M;

					presets[200].Ch = "G7, C12";
					presets[200].Freq = 541.175M;

					presets[201].Ch = "G10, C12";
					presets[201].Freq = 541.2M;

					presets[202].Ch = "G4, C12";
					presets[202].Freq = 541.525M;

					presets[203].Ch = "G16, C16";
					presets[203].Freq = 541.725M;

					// The widest combined label in the table: three more pairs share 541.8 with
					// "G2, C12", all held in this one slot.
					presets[204].Ch = "G2, C12, G5/C12, G12/C16";
					presets[204].Freq = 541.8M; 

					presets[205].Ch = "G3, C12";
					presets[205].Freq = 541.85M;

					presets[206].Ch = "G13, C16";
					presets[206].Freq = 541.9M;

					// Index 207 is the highest slot the 208-element array allows, and 542 equals
					// UpperRangeLimit, so this entry closes the table at the upper edge.
					presets[207].Ch = "G17, C3";
					presets[207].Freq = 542M;
        		
					

	                 
					// LoadPresets receives the whole array, including the unassigned slot 0, and
					// is called only after all 207 entries are filled, so it sees the complete
					// table.
					withBlock.LoadPresets(presets);
					// add is called after LoadPresets, so the model it receives already holds its
					// presets. sys is passed by ref, which lets add replace the local variable.
					Program.PresetModels.add(ref sys);
				}
				// Clears the local variable after the hand-off; nothing later in the method reads
				// sys, so this does not change the object passed to add.
				sys = null;

			}
		#endregion

	}
}
