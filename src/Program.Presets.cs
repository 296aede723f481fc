/*
 * Builds one fixed preset model and passes it to the program's shared preset collection.
 * Shure_AD_X55 fills a new clsSystem with make, model and range text, a frequency window, a
 * bandwidth, intermodulation values and a fixed identifier. It then writes 665 channel frequencies
 * into a preset array and hands the array to the system through LoadPresets. Only after that is
 * the system passed by reference to Program.PresetModels.add. Frequencies run upward in 0.025
 * steps from 941.625 to 959.725 with two skipped stretches, so an entry's index maps to its
 * frequency piecewise rather than by one formula.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DRALAVIA {
	public partial class clsPresetModels {

		#region Make->Shure

		#region Shure Model->AD

		#region Shure Model->AD Range->X55

		/// <summary>
		/// Takes no arguments and returns nothing; its only effect is the add call at the end. Each
		/// call builds a fresh clsSystem and a fresh array, so two calls hand two separate objects
		/// to the collection.
		/// </summary>
		private static void Shure_AD_X55() {
			
			// One new instance per call; every property and the preset array set below land on
			// this object before it leaves the method.
			clsSystem objSystem = new clsSystem();
			
			// Make, Model and Range are set as plain literal text and together form the readable
			// label of this preset.
			objSystem.Make = "Shure";
			objSystem.Model = "AD";
			// This label is separate from ModelID below, which is the fixed identifier; changing
			// this text leaves ModelID unchanged.
			objSystem.Range = "X55";
			
			// Sized 666 so that indices 1 through 665 can be used directly. Index 0 is never
			// assigned below and keeps the element type's default value, and LoadPresets receives
			// it along with the rest. A channel past index 665 would need a larger size here, or
			// its assignment throws IndexOutOfRangeException.
			udtPresets[] aPresets = new udtPresets[666];
			
			// The M suffix makes these decimal literals, so 941.625 is held exactly and equals
			// aPresets[1].Freq to the last digit. The lower limit equals the first preset and the
			// upper limit equals aPresets[665].Freq, so editing either end of the table means
			// editing the matching limit too.
			objSystem.LowerRangeLimit = 941.625M;
			// Width of the window: 959.725 − 941.625 = 18.1, which is 724 steps of 0.025 and would
			// give 725 values. Only 665 are listed because the two skipped stretches below remove
			// 43 and 17 values (725 − 43 − 17 = 665).
			objSystem.UpperRangeLimit = 959.725M;
	
			// A single decimal value for the whole model; nothing in this method ties it to the
			// 0.025 spacing of the preset frequencies.
			objSystem.Bandwidth = 0.299M;

			// Only IM3 receives a positive decimal. The three following fields all get -1, so a
			// change to any of them should be checked against how readers of clsSystem treat a
			// negative value.
			objSystem.IM3 = 0.074M;
			// IM3tx3, IM5 and IM7 are given the same value, -1, and are not otherwise set in this
			// method.
			objSystem.IM3tx3 = -1;
			objSystem.IM5 = -1;
			objSystem.IM7 = -1;

			// The Guid is parsed from a literal braced string, so the same identifier results on
			// every run. Copying this method for another model without changing the string would
			// give both models one ModelID.
			objSystem.ModelID = new Guid("{E04843E9-C38B-44EA-B746-26EBF3FD6763}");

			// Both flags are set to true with no condition, so this preset carries them on every
			// run regardless of any setting made at run time.
			objSystem.IsPrebuilt = true;
			objSystem.IsBasicEdition = true;

			// Is constant!
			aPresets[1].Freq = 941.625M;
			// Indices 1 to 411 form one unbroken run, where frequency = 941.625 + (index − 1) ×
			// 0.025. For example, index 41 gives 941.625 + 40 × 0.025 = 942.625, which matches its
			// entry below.
			aPresets[2].Freq = 941.65M;
			aPresets[3].Freq = 941.675M;
			aPresets[4].Freq = 941.7M;
			aPresets[5].Freq = 941.725M;
			aPresets[6].Freq = 941.75M;
			aPresets[7].Freq = 941.775M;
			aPresets[8].Freq = 941.8M;
			aPresets[9].Freq = 941.825M;
			aPresets[10].Freq = 941.85M;
			aPresets[11].Freq = 941.875M;
			aPresets[12].Freq = 941.9M;
			aPresets[13].Freq = 941.925M;
			aPresets[14].Freq = 941.95M;
			aPresets[15].Freq = 941.975M;
			// Whole values are written without a fraction, as 942M; as decimals they compare equal
			// to 942.000M, so the literal style does not change the value.
			aPresets[16].Freq = 942M;
			aPresets[17].Freq = 942.025M;
			aPresets[18].Freq = 942.05M;
			aPresets[19].Freq = 942.075M;
			aPresets[20].Freq = 942.1M;
			aPresets[21].Freq = 942.125M;
			aPresets[22].Freq = 942.15M;
			aPresets[23].Freq = 942.175M;
			aPresets[24].Freq = 942.2M;
			aPresets[25].Freq = 942.225M;
			aPresets[26].Freq = 942.25M;
			aPresets[27].Freq = 942.275M;
			aPresets[28].Freq = 942.3M;
			aPresets[29].Freq = 942.325M;
			aPresets[30].Freq = 942.35M;
			aPresets[31].Freq = 942.375M;
			aPresets[32].Freq = 942.4M;
			aPresets[33].Freq = 942.425M;
			aPresets[34].Freq = 942.45M;
			aPresets[35].Freq = 942.475M;
			aPresets[36].Freq = 942.5M;
			aPresets[37].Freq = 942.525M;
			aPresets[38].Freq = 942.55M;
			aPresets[39].Freq = 942.575M;
			aPresets[40].Freq = 942.6M;
			aPresets[41].Freq = 942.625M;
			aPresets[42].Freq = 942.65M;
			aPresets[43].Freq = 942.675M;
			aPresets[44].Freq = 942.7M;
			aPresets[45].Freq = 942.725M;
			aPresets[46].Freq = 942.75M;
			aPresets[47].Freq = 942.775M;
			aPresets[48].Freq = 942.8M;
			aPresets[49].Freq = 942.825M;
			aPresets[50].Freq = 942.85M;
			aPresets[51].Freq = 942.875M;
			aPresets[52].Freq = 942.9M;
			aPresets[53].Freq = 942.925M;
			aPresets[54].Freq = 942.95M;
			aPresets[55].Freq = 942.975M;
			// In the first run the value rises by exactly 1 every 40 entries: index 16 holds 942
			// and index 56 holds 943. This gives a quick check when editing a stretch of the
			// table.
			aPresets[56].Freq = 943M;
			aPresets[57].Freq = 943.025M;
			aPresets[58].Freq = 943.05M;
			aPresets[59].Freq = 943.075M;
			aPresets[60].Freq = 943.1M;
			aPresets[61].Freq = 943.125M;
			aPresets[62].Freq = 943.15M;
			aPresets[63].Freq = 943.175M;
			aPresets[64].Freq = 943.2M;
			aPresets[65].Freq = 943.225M;
			aPresets[66].Freq = 943.25M;
			aPresets[67].Freq = 943.275M;
			aPresets[68].Freq = 943.3M;
			aPresets[69].Freq = 943.325M;
			aPresets[70].Freq = 943.35M;
			aPresets[71].Freq = 943.375M;
			aPresets[72].Freq = 943.4M;
			aPresets[73].Freq = 943.425M;
			aPresets[74].Freq = 943.45M;
			aPresets[75].Freq = 943.475M;
			aPresets[76].Freq = 943.5M;
			aPresets[77].Freq = 943.525M;
			aPresets[78].Freq = 943.55M;
			aPresets[79].Freq = 943.575M;
			aPresets[80].Freq = 943.6M;
			aPresets[81].Freq = 943.625M;
			aPresets[82].Freq = 943.65M;
			aPresets[83].Freq = 943.675M;
			aPresets[84].Freq = 943.7M;
			aPresets[85].Freq = 943.725M;
			aPresets[86].Freq = 943.75M;
			aPresets[87].Freq = 943.775M;
			aPresets[88].Freq = 943.8M;
			aPresets[89].Freq = 943.825M;
			aPresets[90].Freq = 943.85M;
			aPresets[91].Freq = 943.875M;
			aPresets[92].Freq = 943.9M;
			aPresets[93].Freq = 943.925M;
			aPresets[94].Freq = 943.95M;
			aPresets[95].Freq = 943.975M;
			aPresets[96].Freq = 944M;
			aPresets[97].Freq = 944.025M;
			aPresets[98].Freq = 944.05M;
			aPresets[99].Freq = 944.075M;
			aPresets[100].Freq = 944.1M;
			aPresets[101].Freq = 944.125M;
			aPresets[102].Freq = 944.15M;
			aPresets[103].Freq = 944.175M;
			aPresets[104].Freq = 944.2M;
			aPresets[105].Freq = 944.225M;
			aPresets[106].Freq = 944.25M;
			aPresets[107].Freq = 944.275M;
			aPresets[108].Freq = 944.3M;
			aPresets[109].Freq = 944.325M;
			aPresets[110].Freq = 944.35M;
			aPresets[111].Freq = 944.375M;
			aPresets[112].Freq = 944.4M;
			aPresets[113].Freq = 944.425M;
			aPresets[114].Freq = 944.45M;
			aPresets[115].Freq = 944.475M;
			aPresets[116].Freq = 944.5M;
			aPresets[117].Freq = 944.525M;
			aPresets[118].Freq = 944.55M;
			aPresets[119].Freq = 944.575M;
			aPresets[120].Freq = 944.6M;
			aPresets[121].Freq = 944.625M;
			aPresets[122].Freq = 944.65M;
			aPresets[123].Freq = 944.675M;
			aPresets[124].Freq = 944.7M;
			aPresets[125].Freq = 944.725M;
			aPresets[126].Freq = 944.75M;
			aPresets[127].Freq = 944.775M;
			aPresets[128].Freq = 944.8M;
			aPresets[129].Freq = 944.825M;
			aPresets[130].Freq = 944.85M;
			aPresets[131].Freq = 944.875M;
			aPresets[132].Freq = 944.9M;
			aPresets[133].Freq = 944.925M;
			aPresets[134].Freq = 944.95M;
			aPresets[135].Freq = 944.975M;
			aPresets[136].Freq = 945M;
			aPresets[137].Freq = 945.025M;
			aPresets[138].Freq = 945.05M;
			aPresets[139].Freq = 945.075M;
			aPresets[140].Freq = 945.1M;
			aPresets[141].Freq = 945.125M;
			aPresets[142].Freq = 945.15M;
			aPresets[143].Freq = 945.175M;
			aPresets[144].Freq = 945.2M;
			aPresets[145].Freq = 945.225M;
			aPresets[146].Freq = 945.25M;
			aPresets[147].Freq = 945.275M;
			aPresets[148].Freq = 945.3M;
			aPresets[149].Freq = 945.325M;
			aPresets[150].Freq = 945.35M;
			aPresets[151].Freq = 945.375M;
			aPresets[152].Freq = 945.4M;
			aPresets[153].Freq = 945.425M;
			aPresets[154].Freq = 945.45M;
			aPresets[155].Freq = 945.475M;
			aPresets[156].Freq = 945.5M;
			aPresets[157].Freq = 945.525M;
			aPresets[158].Freq = 945.55M;
			aPresets[159].Freq = 945.575M;
			aPresets[160].Freq = 945.6M;
			aPresets[161].Freq = 945.625M;
			aPresets[162].Freq = 945.65M;
			aPresets[163].Freq = 945.675M;
			aPresets[164].Freq = 945.7M;
			aPresets[165].Freq = 945.725M;
			aPresets[166].Freq = 945.75M;
			aPresets[167].Freq = 945.775M;
			aPresets[168].Freq = 945.8M;
			aPresets[169].Freq = 945.825M;
			aPresets[170].Freq = 945.85M;
			aPresets[171].Freq = 945.875M;
			aPresets[172].Freq = 945.9M;
			aPresets[173].Freq = 945.925M;
			aPresets[174].Freq = 945.95M;
			aPresets[175].Freq = 945.975M;
			aPresets[176].Freq = 946M;
			aPresets[177].Freq = 946.025M;
			aPresets[178].Freq = 946.05M;
			aPresets[179].Freq = 946.075M;
			aPresets[180].Freq = 946.1M;
			aPresets[181].Freq = 946.125M;
			aPresets[182].Freq = 946.15M;
			aPresets[183].Freq = 946.175M;
			aPresets[184].Freq = 946.2M;
			aPresets[185].Freq = 946.225M;
			aPresets[186].Freq = 946.25M;
			aPresets[187].Freq = 946.275M;
			aPresets[188].Freq = 946.3M;
			aPresets[189].Freq = 946.325M;
			aPresets[190].Freq = 946.35M;
			aPresets[191].Freq = 946.375M;
			aPresets[192].Freq = 946.4M;
			aPresets[193].Freq = 946.425M;
			aPresets[194].Freq = 946.45M;
			aPresets[195].Freq = 946.475M;
			aPresets[196].Freq = 946.5M;
			aPresets[197].Freq = 946.525M;
			aPresets[198].Freq = 946.55M;
			aPresets[199].Freq = 946.575M;
			aPresets[200].Freq = 946.6M;
			aPresets[201].Freq = 946.625M;
			aPresets[202].Freq = 946.65M;
			aPresets[203].Freq = 946.675M;
			aPresets[204].Freq = 946.7M;
			aPresets[205].Freq = 946.725M;
			aPresets[206].Freq = 946.75M;
			aPresets[207].Freq = 946.775M;
			aPresets[208].Freq = 946.8M;
			aPresets[209].Freq = 946.825M;
			aPresets[210].Freq = 946.85M;
			aPresets[211].Freq = 946.875M;
			aPresets[212].Freq = 946.9M;
			aPresets[213].Freq = 946.925M;
			aPresets[214].Freq = 946.95M;
			aPresets[215].Freq = 946.975M;
			aPresets[216].Freq = 947M;
			aPresets[217].Freq = 947.025M;
			aPresets[218].Freq = 947.05M;
			aPresets[219].Freq = 947.075M;
			aPresets[220].Freq = 947.1M;
			aPresets[221].Freq = 947.125M;
			aPresets[222].Freq = 947.15M;
			aPresets[223].Freq = 947.175M;
			aPresets[224].Freq = 947.2M;
			aPresets[225].Freq = 947.225M;
			aPresets[226].Freq = 947.25M;
			aPresets[227].Freq = 947.275M;
			aPresets[228].Freq = 947.3M;
			aPresets[229].Freq = 947.325M;
			aPresets[230].Freq = 947.35M;
			aPresets[231].Freq = 947.375M;
			aPresets[232].Freq = 947.4M;
			aPresets[233].Freq = 947.425M;
			aPresets[234].Freq = 947.45M;
			aPresets[235].Freq = 947.475M;
			aPresets[236].Freq = 947.5M;
			aPresets[237].Freq = 947.525M;
			aPresets[238].Freq = 947.55M;
			aPresets[239].Freq = 947.575M;
			aPresets[240].Freq = 947.6M;
			aPresets[241].Freq = 947.625M;
			aPresets[242].Freq = 947.65M;
			aPresets[243].Freq = 947.675M;
			aPresets[244].Freq = 947.7M;
			aPresets[245].Freq = 947.725M;
			aPresets[246].Freq = 947.75M;
			aPresets[247].Freq = 947.775M;
			aPresets[248].Freq = 947.8M;
			aPresets[249].Freq = 947.825M;
			aPresets[250].Freq = 947.85M;
			aPresets[251].Freq = 947.875M;
			aPresets[252].Freq = 947.9M;
			aPresets[253].Freq = 947.925M;
			aPresets[254].Freq = 947.95M;
			aPresets[255].Freq = 947.975M;
			aPresets[256].Freq = 948M;
			aPresets[257].Freq = 948.025M;
			aPresets[258].Freq = 948.05M;
			aPresets[259].Freq = 948.075M;
			aPresets[260].Freq = 948.1M;
			aPresets[261].Freq = 948.125M;
			aPresets[262].Freq = 948.15M;
			aPresets[263].Freq = 948.175M;
			aPresets[264].Freq = 948.2M;
			aPresets[265].Freq = 948.225M;
			aPresets[266].Freq = 948.25M;
			aPresets[267].Freq = 948.275M;
			aPresets[268].Freq = 948.3M;
			aPresets[269].Freq = 948.325M;
			aPresets[270].Freq = 948.35M;
			aPresets[271].Freq = 948.375M;
			aPresets[272].Freq = 948.4M;
			aPresets[273].Freq = 948.425M;
			aPresets[274].Freq = 948.45M;
			aPresets[275].Freq = 948.475M;
			aPresets[276].Freq = 948.5M;
			aPresets[277].Freq = 948.525M;
			aPresets[278].Freq = 948.55M;
			aPresets[279].Freq = 948.575M;
			aPresets[280].Freq = 948.6M;
			aPresets[281].Freq = 948.625M;
			aPresets[282].Freq = 948.65M;
			aPresets[283].Freq = 948.675M;
			aPresets[284].Freq = 948.7M;
			aPresets[285].Freq = 948.725M;
			aPresets[286].Freq = 948.75M;
			aPresets[287].Freq = 948.775M;
			aPresets[288].Freq = 948.8M;
			aPresets[289].Freq = 948.825M;
			aPresets[290].Freq = 948.85M;
			aPresets[291].Freq = 948.875M;
			aPresets[292].Freq = 948.9M;
			aPresets[293].Freq = 948.925M;
			aPresets[294].Freq = 948.95M;
			aPresets[295].Freq = 948.975M;
			aPresets[296].Freq = 949M;
			aPresets[297].Freq = 949.025M;
			aPresets[298].Freq = 949.05M;
			aPresets[299].Freq = 949.075M;
			aPresets[300].Freq = 949.1M;
			aPresets[301].Freq = 949.125M;
			aPresets[302].Freq = 949.15M;
			aPresets[303].Freq = 949.175M;
			aPresets[304].Freq = 949.2M;
			aPresets[305].Freq = 949.225M;
			aPresets[306].Freq = 949.25M;
			aPresets[307].Freq = 949.275M;
			aPresets[308].Freq = 949.3M;
			aPresets[309].Freq = 949.325M;
			aPresets[310].Freq = 949.35M;
			aPresets[311].Freq = 949.375M;
			aPresets[312].Freq = 949.4M;
			aPresets[313].Freq = 949.425M;
			aPresets[314].Freq = 949.45M;
			aPresets[315].Freq = 949.475M;
			aPresets[316].Freq = 949.5M;
			aPresets[317].Freq = 949.525M;
			aPresets[318].Freq = 949.55M;
			aPresets[319].Freq = 949.575M;
			aPresets[320].Freq = 949.6M;
			aPresets[321].Freq = 949.625M;
			aPresets[322].Freq = 949.65M;
			aPresets[323].Freq = 949.675M;
			aPresets[324].Freq = 949.7M;
			aPresets[325].Freq = 949.725M;
			aPresets[326].Freq = 949.75M;
			aPresets[327].Freq = 949.775M;
			aPresets[328].Freq = 949.8M;
			aPresets[329].Freq = 949.825M;
			aPresets[330].Freq = 949.85M;
			aPresets[331].Freq = 949.875M;
			aPresets[332].Freq = 949.9M;
			aPresets[333].Freq = 949.925M;
			aPresets[334].Freq = 949.95M;
			aPresets[335].Freq = 949.975M;
			// Index 336 holds 950, from 941.625 + 335 × 0.025 = 941.625 + 8.375.
			aPresets[336].Freq = 950M;
			aPresets[337].Freq = 950.025M;
			aPresets[338].Freq = 950.05M;
			aPresets[339].Freq = 950.075M;
			aPresets[340].Freq = 950.1M;
			aPresets[341].Freq = 950.125M;
			aPresets[342].Freq = 950.15M;
			aPresets[343].Freq = 950.175M;
			aPresets[344].Freq = 950.2M;
			aPresets[345].Freq = 950.225M;
			aPresets[346].Freq = 950.25M;
			aPresets[347].Freq = 950.275M;
			aPresets[348].Freq = 950.3M;
			aPresets[349].Freq = 950.325M;
			aPresets[350].Freq = 950.35M;
			aPresets[351].Freq = 950.375M;
			aPresets[352].Freq = 950.4M;
			aPresets[353].Freq = 950.425M;
			aPresets[354].Freq = 950.45M;
			aPresets[355].Freq = 950.475M;
			aPresets[356].Freq = 950.5M;
			aPresets[357].Freq = 950.525M;
			aPresets[358].Freq = 950.55M;
			aPresets[359].Freq = 950.575M;
			aPresets[360].Freq = 950.6M;
			aPresets[361].Freq = 950.625M;
			aPresets[362].Freq = 950.65M;
			aPresets[363].Freq = 950.675M;
			aPresets[364].Freq = 950.7M;
			aPresets[365].Freq = 950.725M;
			aPresets[366].Freq = 950.75M;
			aPresets[367].Freq = 950.775M;
			aPresets[368].Freq = 950.8M;
			aPresets[369].Freq = 950.825M;
			aPresets[370].Freq = 950.85M;
			aPresets[371].Freq = 950.875M;
			aPresets[372].Freq = 950.9M;
			aPresets[373].Freq = 950.925M;
			aPresets[374].Freq = 950.95M;
			aPresets[375].Freq = 950.975M;
			aPresets[376].Freq = 951M;
			aPresets[377].Freq = 951.025M;
			aPresets[378].Freq = 951.05M;
			aPresets[379].Freq = 951.075M;
			aPresets[380].Freq = 951.1M;
			aPresets[381].Freq = 951.125M;
			aPresets[382].Freq = 951.15M;
			aPresets[383].Freq = 951.175M;
			aPresets[384].Freq = 951.2M;
			aPresets[385].Freq = 951.225M;
			aPresets[386].Freq = 951.25M;
			aPresets[387].Freq = 951.275M;
			aPresets[388].Freq = 951.3M;
			aPresets[389].Freq = 951.325M;
			aPresets[390].Freq = 951.35M;
			aPresets[391].Freq = 951.375M;
			aPresets[392].Freq = 951.4M;
			aPresets[393].Freq = 951.425M;
			aPresets[394].Freq = 951.45M;
			aPresets[395].Freq = 951.475M;
			aPresets[396].Freq = 951.5M;
			aPresets[397].Freq = 951.525M;
			aPresets[398].Freq = 951.55M;
			aPresets[399].Freq = 951.575M;
			aPresets[400].Freq = 951.6M;
			aPresets[401].Freq = 951.625M;
			aPresets[402].Freq = 951.65M;
			aPresets[403].Freq = 951.675M;
			aPresets[404].Freq = 951.7M;
			aPresets[405].Freq = 951.725M;
			aPresets[406].Freq = 951.75M;
			aPresets[407].Freq = 951.775M;
			aPresets[408].Freq = 951.8M;
			aPresets[409].Freq = 951.825M;
			aPresets[410].Freq = 951.85M;
			// Index 411, value 951.875, is the last entry of the first unbroken run.
			aPresets[411].Freq = 951.875M;
			// The step breaks here: 951.875 is followed by 952.975, which is 1.1 higher, so the 43
			// values a 0.025 step would place between them are absent. From index 412 to 538,
			// frequency = 952.975 + (index − 412) × 0.025.
			aPresets[412].Freq = 952.975M;
			aPresets[413].Freq = 953M;
			aPresets[414].Freq = 953.025M;
			aPresets[415].Freq = 953.05M;
			aPresets[416].Freq = 953.075M;
			aPresets[417].Freq = 953.1M;
			aPresets[418].Freq = 953.125M;
			aPresets[419].Freq = 953.15M;
			aPresets[420].Freq = 953.175M;
			aPresets[421].Freq = 953.2M;
			aPresets[422].Freq = 953.225M;
			aPresets[423].Freq = 953.25M;
			aPresets[424].Freq = 953.275M;
			aPresets[425].Freq = 953.3M;
			aPresets[426].Freq = 953.325M;
			aPresets[427].Freq = 953.35M;
			aPresets[428].Freq = 953.375M;
			aPresets[429].Freq = 953.4M;
			aPresets[430].Freq = 953.425M;
			aPresets[431].Freq = 953.45M;
			aPresets[432].Freq = 953.475M;
			aPresets[433].Freq = 953.5M;
			aPresets[434].Freq = 953.525M;
			aPresets[435].Freq = 953.55M;
			aPresets[436].Freq = 953.575M;
			aPresets[437].Freq = 953.6M;
			aPresets[438].Freq = 953.625M;
			aPresets[439].Freq = 953.65M;
			aPresets[440].Freq = 953.675M;
			aPresets[441].Freq = 953.7M;
			aPresets[442].Freq = 953.725M;
			aPresets[443].Freq = 953.75M;
			aPresets[444].Freq = 953.775M;
			aPresets[445].Freq = 953.8M;
			aPresets[446].Freq = 953.825M;
			aPresets[447].Freq = 953.85M;
			aPresets[448].Freq = 953.875M;
			aPresets[449].Freq = 953.9M;
			aPresets[450].Freq = 953.925M;
			aPresets[451].Freq = 953.95M;
			aPresets[452].Freq = 953.975M;
			// Index 453 holds 954, from 952.975 + 41 × 0.025 = 952.975 + 1.025, which confirms the
			// second run's formula.
			aPresets[453].Freq = 954M;
			aPresets[454].Freq = 954.025M;
			aPresets[455].Freq = 954.05M;
			aPresets[456].Freq = 954.075M;
			aPresets[457].Freq = 954.1M;
			aPresets[458].Freq = 954.125M;
			aPresets[459].Freq = 954.15M;
			aPresets[460].Freq = 954.175M;
			aPresets[461].Freq = 954.2M;
			aPresets[462].Freq = 954.225M;
			aPresets[463].Freq = 954.25M;
			aPresets[464].Freq = 954.275M;
			aPresets[465].Freq = 954.3M;
			aPresets[466].Freq = 954.325M;
			aPresets[467].Freq = 954.35M;
			aPresets[468].Freq = 954.375M;
			aPresets[469].Freq = 954.4M;
			aPresets[470].Freq = 954.425M;
			aPresets[471].Freq = 954.45M;
			aPresets[472].Freq = 954.475M;
			aPresets[473].Freq = 954.5M;
			aPresets[474].Freq = 954.525M;
			aPresets[475].Freq = 954.55M;
			aPresets[476].Freq = 954.575M;
			aPresets[477].Freq = 954.6M;
			aPresets[478].Freq = 954.625M;
			aPresets[479].Freq = 954.65M;
			aPresets[480].Freq = 954.675M;
			aPresets[481].Freq = 954.7M;
			aPresets[482].Freq = 954.725M;
			aPresets[483].Freq = 954.75M;
			aPresets[484].Freq = 954.775M;
			aPresets[485].Freq = 954.8M;
			aPresets[486].Freq = 954.825M;
			aPresets[487].Freq = 954.85M;
			aPresets[488].Freq = 954.875M;
			aPresets[489].Freq = 954.9M;
			aPresets[490].Freq = 954.925M;
			aPresets[491].Freq = 954.95M;
			aPresets[492].Freq = 954.975M;
			// Index 493 holds 955, from 952.975 + 81 × 0.025 = 952.975 + 2.025.
			aPresets[493].Freq = 955M;
			aPresets[494].Freq = 955.025M;
			aPresets[495].Freq = 955.05M;
			aPresets[496].Freq = 955.075M;
			aPresets[497].Freq = 955.1M;
			aPresets[498].Freq = 955.125M;
			aPresets[499].Freq = 955.15M;
			aPresets[500].Freq = 955.175M;
			aPresets[501].Freq = 955.2M;
			aPresets[502].Freq = 955.225M;
			aPresets[503].Freq = 955.25M;
			aPresets[504].Freq = 955.275M;
			aPresets[505].Freq = 955.3M;
			aPresets[506].Freq = 955.325M;
			aPresets[507].Freq = 955.35M;
			aPresets[508].Freq = 955.375M;
			aPresets[509].Freq = 955.4M;
			aPresets[510].Freq = 955.425M;
			aPresets[511].Freq = 955.45M;
			aPresets[512].Freq = 955.475M;
			aPresets[513].Freq = 955.5M;
			aPresets[514].Freq = 955.525M;
			aPresets[515].Freq = 955.55M;
			aPresets[516].Freq = 955.575M;
			aPresets[517].Freq = 955.6M;
			aPresets[518].Freq = 955.625M;
			aPresets[519].Freq = 955.65M;
			aPresets[520].Freq = 955.675M;
			aPresets[521].Freq = 955.7M;
			aPresets[522].Freq = 955.725M;
			aPresets[523].Freq = 955.75M;
			aPresets[524].Freq = 955.775M;
			aPresets[525].Freq = 955.8M;
			aPresets[526].Freq = 955.825M;
			aPresets[527].Freq = 955.85M;
			aPresets[528].Freq = 955.875M;
			aPresets[529].Freq = 955.9M;
			aPresets[530].Freq = 955.925M;
			aPresets[531].Freq = 955.95M;
			aPresets[532].Freq = 955.975M;
			aPresets[533].Freq = 956M;
			aPresets[534].Freq = 956.025M;
			aPresets[535].Freq = 956.05M;
			aPresets[536].Freq = 956.075M;
			aPresets[537].Freq = 956.1M;
			// Index 538, value 956.125, is the last entry of the second run.
			aPresets[538].Freq = 956.125M;
			// Second break: 956.125 to 956.575 is 0.45, or 18 steps, so 17 values are left out.
			// From index 539 to 665, frequency = 956.575 + (index − 539) × 0.025.
			aPresets[539].Freq = 956.575M;
			aPresets[540].Freq = 956.6M;
			aPresets[541].Freq = 956.625M;
			aPresets[542].Freq = 956.65M;
			aPresets[543].Freq = 956.675M;
			aPresets[544].Freq = 956.7M;
			aPresets[545].Freq = 956.725M;
			aPresets[546].Freq = 956.75M;
			aPresets[547].Freq = 956.775M;
			aPresets[548].Freq = 956.8M;
			aPresets[549].Freq = 956.825M;
			aPresets[550].Freq = 956.85M;
			aPresets[551].Freq = 956.875M;
			aPresets[552].Freq = 956.9M;
			aPresets[553].Freq = 956.925M;
			aPresets[554].Freq = 956.95M;
			aPresets[555].Freq = 956.975M;
			aPresets[556].Freq = 957M;
			aPresets[557].Freq = 957.025M;
			aPresets[558].Freq = 957.05M;
			aPresets[559].Freq = 957.075M;
			aPresets[560].Freq = 957.1M;
			aPresets[561].Freq = 957.125M;
			aPresets[562].Freq = 957.15M;
			aPresets[563].Freq = 957.175M;
			aPresets[564].Freq = 957.2M;
			aPresets[565].Freq = 957.225M;
			aPresets[566].Freq = 957.25M;
			aPresets[567].Freq = 957.275M;
			aPresets[568].Freq = 957.3M;
			aPresets[569].Freq = 957.325M;
			aPresets[570].Freq = 957.35M;
			aPresets[571].Freq = 957.375M;
			aPresets[572].Freq = 957.4M;
			aPresets[573].Freq = 957.425M;
			aPresets[574].Freq = 957.45M;
			aPresets[575].Freq = 957.475M;
			aPresets[576].Freq = 957.5M;
			aPresets[577].Freq = 957.525M;
			aPresets[578].Freq = 957.55M;
			aPresets[579].Freq = 957.575M;
			aPresets[580].Freq = 957.6M;
			aPresets[581].Freq = 957.625M;
			aPresets[582].Freq = 957.65M;
			aPresets[583].Freq = 957.675M;
			aPresets[584].Freq = 957.7M;
			aPresets[585].Freq = 957.725M;
			aPresets[586].Freq = 957.75M;
			aPresets[587].Freq = 957.775M;
			aPresets[588].Freq = 957.8M;
			aPresets[589].Freq = 957.825M;
			aPresets[590].Freq = 957.85M;
			aPresets[591].Freq = 957.875M;
			aPresets[592].Freq = 957.9M;
			aPresets[593].Freq = 957.925M;
			aPresets[594].Freq = 957.95M;
			aPresets[595].Freq = 957.975M;
			// Index 596 holds 958, from 956.575 + 57 × 0.025 = 956.575 + 1.425.
			aPresets[596].Freq = 958M;
			aPresets[597].Freq = 958.025M;
			aPresets[598].Freq = 958.05M;
			aPresets[599].Freq = 958.075M;
			aPresets[600].Freq = 958.1M;
			aPresets[601].Freq = 958.125M;
			aPresets[602].Freq = 958.15M;
			aPresets[603].Freq = 958.175M;
			aPresets[604].Freq = 958.2M;
			aPresets[605].Freq = 958.225M;
			aPresets[606].Freq = 958.25M;
			aPresets[607].Freq = 958.275M;
			aPresets[608].Freq = 958.3M;
			aPresets[609].Freq = 958.325M;
			aPresets[610].Freq = 958.35M;
			aPresets[611].Freq = 958.375M;
			aPresets[612].Freq = 958.4M;
			aPresets[613].Freq = 958.425M;
			aPresets[614].Freq = 958.45M;
			aPresets[615].Freq = 958.475M;
			aPresets[616].Freq = 958.5M;
			aPresets[617].Freq = 958.525M;
			aPresets[618].Freq = 958.55M;
			aPresets[619].Freq = 958.575M;
			aPresets[620].Freq = 958.6M;
			aPresets[621].Freq = 958.625M;
			aPresets[622].Freq = 958.65M;
			aPresets[623].Freq = 958.675M;
			aPresets[624].Freq = 958.7M;
			aPresets[625].Freq = 958.725M;
			aPresets[626].Freq = 958.75M;
			aPresets[627].Freq = 958.775M;
			aPresets[628].Freq = 958.8M;
			aPresets[629].Freq = 958.825M;
			aPresets[630].Freq = 958.85M;
			aPresets[631].Freq = 958.875M;
			aPresets[632].Freq = 958.9M;
			aPresets[633].Freq = 958.925M;
			aPresets[634].Freq = 958.95M;
			aPresets[635].Freq = 958.975M;
			// Index 636 holds 959, from 956.575 + 97 × 0.025 = 956.575 + 2.425.
			aPresets[636].Freq = 959M;
			aPresets[637].Freq = 959.025M;
			aPresets[638].Freq = 959.05M;
			aPresets[639].Freq = 959.075M;
			aPresets[640].Freq = 959.1M;
			aPresets[641].Freq = 959.125M;
			aPresets[642].Freq = 959.15M;
			aPresets[643].Freq = 959.175M;
			aPresets[644].Freq = 959.2M;
			aPresets[645].Freq = 959.225M;
			aPresets[646].Freq = 959.25M;
			aPresets[647].Freq = 959.275M;
			aPresets[648].Freq = 959.3M;
			aPresets[649].Freq = 959.325M;
			aPresets[650].Freq = 959.35M;
			aPresets[651].Freq = 959.375M;
			aPresets[652].Freq = 959.4M;
			aPresets[653].Freq = 959.425M;
			aPresets[654].Freq = 959.45M;
			aPresets[655].Freq = 959.475M;
			aPresets[656].Freq = 959.5M;
			aPresets[657].Freq = 959.525M;
			aPresets[658].Freq = 959.55M;
			aPresets[659].Freq = 959.575M;
			aPresets[660].Freq = 959.6M;
			aPresets[661].Freq = 959.625M;
			aPresets[662].Freq = 959.65M;
			aPresets[663].Freq = 959.675M;
			aPresets[664].Freq = 959.7M;
			// Final entry, index 665, with value 959.725, the same as UpperRangeLimit. Across the
			// whole table the values only increase, from 941.625 at index 1 to this one, and no
			// value appears twice.
			aPresets[665].Freq = 959.725M;

			// Called once, and only after all 665 entries are written, so the array it receives is
			// complete; the unassigned index 0 is passed as well.
			objSystem.LoadPresets(aPresets);

			// !Important
			Program.PresetModels.add(ref objSystem);
			// Clearing the local is the last step, so after it this method holds no reference to
			// the system. The object stays reachable only through whatever add kept.
			objSystem = null;
		}
		
		#endregion

		#endregion

		#endregion

	}
	
}
