/*
 * Registers four built-in Micron channel tables, two for the TX700 and two for the Explorer 100,
 * each built by its own static method. Every method follows the same order: make a clsSystem, set
 * its range limits, frequency step, labels, fixed ModelID and flags, then fill a udtPresets array
 * from index 1 upward. Next it passes the array to LoadPresets and the finished object to
 * Program.PresetModels.add. The methods share no state, so they can run in any order, but each
 * must finish its own steps in this sequence.
 */
using System;
using System.Xml.Serialization;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;

namespace DRALAVIA
{
	public partial class clsPresetModels
	{
		/// <summary>
		/// Builds the TX700 606-638 table of 95 frequencies, listed in ascending order from 606.125
		/// to 637.85, which are also the two range limits.
		/// </summary>
		static void Micron_TX700_606_638()
		{
			clsSystem psyst = new clsSystem();
			// The array has one slot more than the 95 entries because filling starts at index 1.
			// Index 0 is never assigned and keeps its default value when the array reaches
			// LoadPresets.
			udtPresets[] p = new udtPresets[96];
			psyst.LowerRangeLimit = 606.125m;
			psyst.UpperRangeLimit = 637.85m;
			// Decimal division gives exactly 0.025. Every frequency in this table is a whole
			// multiple of it, for example 606.45 = 24258 × 0.025.
			psyst.FreqStep = 25.0m / 1000.0m;
			psyst.Make = "Micron";
			psyst.Model = "TX700";
			psyst.Range = "606-638";
			// A fixed GUID ties this preset to one identity each time the table is rebuilt. The
			// four methods use four different GUIDs.
			psyst.ModelID = new Guid("{BED96C87-853E-4763-9DB0-EE2E1DAFA3B3}");
			psyst.IsPrebuilt = true;
			psyst.IsBasicEdition = true;
			// Where several channel names share one frequency, they go into one entry as a
			// comma-separated Ch string instead of as repeated frequencies. Here "0/0" and "4/0"
			// are both 606.125.
			p[1].Ch = "0/0, 4/0"; p[1].Freq = 606.125m;
			p[2].Ch = "8/0"; p[2].Freq = 606.25m;
			p[3].Ch = "8/1"; p[3].Freq = 606.375m;
			p[4].Ch = "4/1"; p[4].Freq = 606.45m;
			p[5].Ch = "0/8"; p[5].Freq = 606.675m;
			p[6].Ch = "4/2"; p[6].Freq = 606.975m;
			p[7].Ch = "8/2"; p[7].Freq = 607.25m;
			p[8].Ch = "4/3"; p[8].Freq = 607.675m;
			p[9].Ch = "0/1"; p[9].Freq = 607.925m;
			p[10].Ch = "4/4"; p[10].Freq = 608.15m;
			p[11].Ch = "0/2"; p[11].Freq = 608.3m;
			p[12].Ch = "0/3"; p[12].Freq = 608.9m;
			p[13].Ch = "0/9"; p[13].Freq = 609.325m;
			p[14].Ch = "8/3"; p[14].Freq = 610.0m;
			p[15].Ch = "8/4"; p[15].Freq = 610.25m;
			p[16].Ch = "4/5"; p[16].Freq = 610.65m;
			p[17].Ch = "4/6"; p[17].Freq = 611.075m;
			p[18].Ch = "4/7"; p[18].Freq = 611.675m;
			p[19].Ch = "0/4"; p[19].Freq = 611.825m;
			p[20].Ch = "4/8"; p[20].Freq = 612.05m;
			p[21].Ch = "0/5"; p[21].Freq = 612.3m;
			p[22].Ch = "8/5"; p[22].Freq = 612.5m;
			p[23].Ch = "4/9"; p[23].Freq = 612.6m;
			// Entries are written in place without being constructed first, so only Ch and Freq
			// are set on each slot.
			p[24].Ch = "0/6, 8/6"; p[24].Freq = 613.0m;
			p[25].Ch = "0/7"; p[25].Freq = 613.85m;
			p[26].Ch = "1/0, 5/0"; p[26].Freq = 614.125m;
			p[27].Ch = "5/1"; p[27].Freq = 614.45m;
			p[28].Ch = "1/8"; p[28].Freq = 614.675m;
			p[29].Ch = "5/2"; p[29].Freq = 614.975m;
			p[30].Ch = "8/7"; p[30].Freq = 615.5m;
			p[31].Ch = "5/3"; p[31].Freq = 615.675m;
			p[32].Ch = "1/1"; p[32].Freq = 615.925m;
			p[33].Ch = "5/4"; p[33].Freq = 616.15m;
			p[34].Ch = "1/2"; p[34].Freq = 616.3m;
			p[35].Ch = "1/3"; p[35].Freq = 616.9m;
			p[36].Ch = "8/8"; p[36].Freq = 617.0m;
			p[37].Ch = "1/9"; p[37].Freq = 617.325m;
			p[38].Ch = "5/5"; p[38].Freq = 618.65m;
			p[39].Ch = "9/0"; p[39].Freq = 619.0m;
			p[40].Ch = "5/6"; p[40].Freq = 619.075m;
			p[41].Ch = "5/7"; p[41].Freq = 619.675m;
			p[42].Ch = "1/4"; p[42].Freq = 619.825m;
			p[43].Ch = "5/8"; p[43].Freq = 620.05m;
			p[44].Ch = "1/5"; p[44].Freq = 620.3m;
			p[45].Ch = "5/9"; p[45].Freq = 620.6m;
			p[46].Ch = "1/6"; p[46].Freq = 621.0m;
			p[47].Ch = "8/9"; p[47].Freq = 621.25m;
			p[48].Ch = "9/1"; p[48].Freq = 621.5m;
			p[49].Ch = "1/7"; p[49].Freq = 621.85m;
			p[50].Ch = "2/0, 6/0"; p[50].Freq = 622.125m;
			p[51].Ch = "6/1"; p[51].Freq = 622.45m;
			p[52].Ch = "2/8"; p[52].Freq = 622.675m;
			p[53].Ch = "6/2"; p[53].Freq = 622.975m;
			p[54].Ch = "9/2"; p[54].Freq = 623.0m;
			p[55].Ch = "6/3"; p[55].Freq = 623.675m;
			p[56].Ch = "2/1"; p[56].Freq = 623.925m;
			p[57].Ch = "6/4"; p[57].Freq = 624.15m;
			p[58].Ch = "2/2"; p[58].Freq = 624.30m;
			p[59].Ch = "2/3"; p[59].Freq = 624.90m;
			p[60].Ch = "2/9"; p[60].Freq = 625.325m;
			p[61].Ch = "6/5"; p[61].Freq = 626.65m;
			p[62].Ch = "6/6"; p[62].Freq = 627.075m;
			p[63].Ch = "9/3"; p[63].Freq = 627.25m;
			p[64].Ch = "6/7"; p[64].Freq = 627.675m;
			p[65].Ch = "2/4"; p[65].Freq = 627.825m;
			p[66].Ch = "6/8"; p[66].Freq = 628.05m;
			p[67].Ch = "9/4"; p[67].Freq = 628.125m;
			p[68].Ch = "2/5"; p[68].Freq = 628.30m;
			p[69].Ch = "6/9"; p[69].Freq = 628.6m;
			p[70].Ch = "2/6"; p[70].Freq = 629.0m;
			p[71].Ch = "9/5"; p[71].Freq = 629.25m;
			p[72].Ch = "2/7"; p[72].Freq = 629.85m;
			p[73].Ch = "3/0, 7/0"; p[73].Freq = 630.125m;
			p[74].Ch = "7/1"; p[74].Freq = 630.45m;
			p[75].Ch = "3/8"; p[75].Freq = 630.675m;
			p[76].Ch = "7/2"; p[76].Freq = 630.975m;
			p[77].Ch = "7/3"; p[77].Freq = 631.675m;
			p[78].Ch = "3/1"; p[78].Freq = 631.925m;
			p[79].Ch = "7/4"; p[79].Freq = 632.15m;
			p[80].Ch = "3/2"; p[80].Freq = 632.30m;
			p[81].Ch = "9/6"; p[81].Freq = 632.5m;
			p[82].Ch = "3/3"; p[82].Freq = 632.9m;
			p[83].Ch = "3/9"; p[83].Freq = 633.325m;
			p[84].Ch = "9/7"; p[84].Freq = 634.5m;
			p[85].Ch = "7/5"; p[85].Freq = 634.65m;
			p[86].Ch = "9/8"; p[86].Freq = 635.0m;
			p[87].Ch = "7/6"; p[87].Freq = 635.075m;
			p[88].Ch = "7/7"; p[88].Freq = 635.675m;
			p[89].Ch = "3/4"; p[89].Freq = 635.825m;
			p[90].Ch = "7/8"; p[90].Freq = 636.05m;
			p[91].Ch = "9/9"; p[91].Freq = 636.25m;
			p[92].Ch = "3/5"; p[92].Freq = 636.3m;
			p[93].Ch = "7/9"; p[93].Freq = 636.6m;
			p[94].Ch = "3/6"; p[94].Freq = 637.0m;
			p[95].Ch = "3/7"; p[95].Freq = 637.8500m;
			// The array is loaded only after every slot has been filled, so LoadPresets sees the
			// complete table.
			psyst.LoadPresets(p);
			// The object is passed by ref, so add can replace the caller's reference.
			Program.PresetModels.add(ref psyst);
			// Clears the local reference after hand-off. Nothing later in the method reads it.
			psyst = null;
		}
		
		/// <summary>
		/// Builds the TX700 table labelled "606-630 US", with 91 ascending frequencies from 606.125
		/// to 630.25. It keeps the same make and model as the 606-638 table but has its own Range
		/// string and GUID.
		/// </summary>
		static void Micron_TX700_606_630()
		{

			
			clsSystem psyst = new clsSystem();
			// The length is 92 to hold 91 entries at indexes 1 through 91.
			udtPresets[] p = new udtPresets[92];
			psyst.LowerRangeLimit = 606.125m;
			psyst.UpperRangeLimit = 630.25m;
			psyst.FreqStep = 25.0m / 1000.0m;
			psyst.Make = "Micron";
			psyst.Model = "TX700";
			// The Range text is the only label that tells this TX700 table apart from the 606-638
			// one, apart from the GUID.
			psyst.Range = "606-630 US";
			psyst.ModelID = new Guid("{03602C2F-6EA2-47D5-A2BF-145DFD90760D}");
			psyst.IsPrebuilt = true;
			psyst.IsBasicEdition = true;
				
			// This table groups up to three channel names under one frequency. "0/0", "3/0" and
			// "6/0" all map to 606.125.
			p[1].Ch = "0/0, 3/0, 6/0"; p[1].Freq = 606.125m;
			p[2].Ch = "8/0"; p[2].Freq = 606.3m;
			p[3].Ch = "6/1"; p[3].Freq = 606.375m;
			p[4].Ch = "3/1"; p[4].Freq = 606.450m;
			p[5].Ch = "0/8"; p[5].Freq = 606.675m;
			p[6].Ch = "8/1"; p[6].Freq = 606.7m;
			p[7].Ch = "7/6"; p[7].Freq = 606.850m;
			p[8].Ch = "3/2"; p[8].Freq = 606.975m;
			p[9].Ch = "6/2"; p[9].Freq = 607.25m;
			p[10].Ch = "8/2"; p[10].Freq = 607.5m;
			p[11].Ch = "3/3"; p[11].Freq = 607.675m;
			p[12].Ch = "7/7"; p[12].Freq = 607.750m;
			p[13].Ch = "0/1"; p[13].Freq = 607.925m;
			p[14].Ch = "7/8"; p[14].Freq = 608.1m;
			// The combined label puts two different channel groups on one frequency, 608.150, even
			// though they sit in different sequences.
			p[15].Ch = "3/4, 8/3"; p[15].Freq = 608.150m;
			p[16].Ch = "0/2"; p[16].Freq = 608.3m;
			p[17].Ch = "0/3"; p[17].Freq = 608.9m;
			p[18].Ch = "0/9"; p[18].Freq = 609.325m;
			p[19].Ch = "8/4"; p[19].Freq = 609.425m;
			p[20].Ch = "7/9"; p[20].Freq = 609.7m;
			p[21].Ch = "6/3"; p[21].Freq = 610.0m;
			p[22].Ch = "6/4"; p[22].Freq = 610.25m;
			p[23].Ch = "3/5"; p[23].Freq = 610.650m;
			p[24].Ch = "3/6"; p[24].Freq = 611.075m;
			p[25].Ch = "3/7"; p[25].Freq = 611.675m;
			p[26].Ch = "0/4"; p[26].Freq = 611.825m;
			p[27].Ch = "8/5"; p[27].Freq = 611.975m;
			p[28].Ch = "3/8"; p[28].Freq = 612.050m;
			p[29].Ch = "0/5"; p[29].Freq = 612.3m;
			p[30].Ch = "6/5"; p[30].Freq = 612.5m;
			p[31].Ch = "3/9"; p[31].Freq = 612.600m;
			p[32].Ch = "0/6, 6/6"; p[32].Freq = 613.0m;
			p[33].Ch = "0/7"; p[33].Freq = 613.85m;
			p[34].Ch = "1/0, 4/0"; p[34].Freq = 614.125m;
			p[35].Ch = "4/1"; p[35].Freq = 614.450m;
			p[36].Ch = "1/8"; p[36].Freq = 614.675m;
			p[37].Ch = "4/2"; p[37].Freq = 614.975m;
			p[38].Ch = "6/7, 8/6"; p[38].Freq = 615.5m;
			p[39].Ch = "4/3"; p[39].Freq = 615.675m;
			p[40].Ch = "1/1"; p[40].Freq = 615.925m;
			p[41].Ch = "4/4"; p[41].Freq = 616.150m;
			p[42].Ch = "8/7"; p[42].Freq = 616.2m;
			p[43].Ch = "1/2"; p[43].Freq = 616.3m;
			p[44].Ch = "1/3"; p[44].Freq = 616.9m;
			p[45].Ch = "6/8"; p[45].Freq = 617.0m;
			p[46].Ch = "1/9"; p[46].Freq = 617.325m;
			p[47].Ch = "4/5"; p[47].Freq = 618.650m;
			p[48].Ch = "9/6"; p[48].Freq = 618.850m;
			p[49].Ch = "4/6"; p[49].Freq = 619.075m;
			p[50].Ch = "8/8"; p[50].Freq = 619.225m;
			p[51].Ch = "4/7"; p[51].Freq = 619.675m;
			p[52].Ch = "9/7"; p[52].Freq = 619.75m;
			p[53].Ch = "1/4"; p[53].Freq = 619.825m;
			p[54].Ch = "8/9"; p[54].Freq = 619.975m;
			p[55].Ch = "4/8"; p[55].Freq = 620.050m;
			p[56].Ch = "9/8"; p[56].Freq = 620.1m;
			p[57].Ch = "1/5"; p[57].Freq = 620.3m;
			p[58].Ch = "4/9"; p[58].Freq = 620.6m;
			p[59].Ch = "1/6"; p[59].Freq = 621.0m;
			p[60].Ch = "9/0"; p[60].Freq = 621.2m;
			p[61].Ch = "6/9"; p[61].Freq = 621.250m;
			p[62].Ch = "9/9"; p[62].Freq = 621.7m;
			p[63].Ch = "1/7"; p[63].Freq = 621.850m;
			p[64].Ch = "9/1"; p[64].Freq = 621.9m;
			p[65].Ch = "2/0, 5/0, 7/0"; p[65].Freq = 622.125m;
			p[66].Ch = "5/1"; p[66].Freq = 622.450m;
			p[67].Ch = "2/8"; p[67].Freq = 622.675m;
			p[68].Ch = "5/2"; p[68].Freq = 622.975m;
			p[69].Ch = "7/1"; p[69].Freq = 623.25m;
			p[70].Ch = "5/3"; p[70].Freq = 623.675m;
			p[71].Ch = "2/1"; p[71].Freq = 623.925m;
			p[72].Ch = "5/4"; p[72].Freq = 624.150m;
			p[73].Ch = "2/2"; p[73].Freq = 624.30m;
			p[74].Ch = "2/3"; p[74].Freq = 624.90m;
			p[75].Ch = "2/9"; p[75].Freq = 625.325m;
			p[76].Ch = "9/2"; p[76].Freq = 625.425m;
			p[77].Ch = "7/2"; p[77].Freq = 626.50m;
			p[78].Ch = "5/5"; p[78].Freq = 626.650m;
			p[79].Ch = "5/6"; p[79].Freq = 627.075m;
			p[80].Ch = "9/3"; p[80].Freq = 627.225m;
			p[81].Ch = "5/7"; p[81].Freq = 627.675m;
			p[82].Ch = "2/4"; p[82].Freq = 627.825m;
			p[83].Ch = "5/8"; p[83].Freq = 628.05m;
			p[84].Ch = "2/5"; p[84].Freq = 628.3m;
			p[85].Ch = "7/3"; p[85].Freq = 628.50m;
			p[86].Ch = "5/9"; p[86].Freq = 628.600m;
			p[87].Ch = "2/6, 7/4"; p[87].Freq = 629.0m;
			p[88].Ch = "9/4"; p[88].Freq = 629.2m;
			p[89].Ch = "2/7"; p[89].Freq = 629.850m;
			p[90].Ch = "9/5"; p[90].Freq = 629.9m;
			// The last entry, 630.25, equals UpperRangeLimit, so the limits match the lowest and
			// highest frequencies in the table.
			p[91].Ch = "7/5"; p[91].Freq = 630.25m;
			
			psyst.LoadPresets(p);
			Program.PresetModels.add(ref psyst);
			psyst = null;
		}
		
		/// <summary>
		/// Builds the 16-channel Explorer 100 table for 606-630. It uses block/number labels with
		/// an "A" suffix and ascending frequencies from 606.125 to 630.25.
		/// </summary>
		static void Micron_EX100_606_630()
		{
			clsSystem psyst = new clsSystem();
			// The length is 17 for 16 entries at indexes 1 through 16.
			udtPresets[] p = new udtPresets[17];
			psyst.LowerRangeLimit = 606.125m;
			psyst.UpperRangeLimit = 630.25m;
			psyst.FreqStep = 25.0m / 1000.0m;
			psyst.Make = "Micron";
			psyst.Model = "Explorer 100 (16ch)";
			psyst.Range = "606-630";
			psyst.ModelID = new Guid("{7309119F-55BB-4DF5-A312-31CD768288C3}");
			psyst.IsPrebuilt = true;
			psyst.IsBasicEdition = true;
			// Frequencies are written with four decimals. Decimal keeps the trailing zeros in its
			// scale, but the value stays equal to 606.125.
			p[1].Ch = "38/01A"; p[1].Freq = 606.1250m;
			p[2].Ch = "38/03A"; p[2].Freq = 606.3750m;
			p[3].Ch = "38/10A"; p[3].Freq = 607.2500m;
			p[4].Ch = "38/32A"; p[4].Freq = 610.0000m;
			p[5].Ch = "38/34A"; p[5].Freq = 610.2500m;
			p[6].Ch = "38/52A"; p[6].Freq = 612.5000m;
			p[7].Ch = "38/56A"; p[7].Freq = 613.0000m;
			p[8].Ch = "39/12A"; p[8].Freq = 615.5000m;
			p[9].Ch = "39/24A"; p[9].Freq = 617.0000m;
			p[10].Ch = "39/58A"; p[10].Freq = 621.2500m;
			p[11].Ch = "40/01A"; p[11].Freq = 622.1250m;
			p[12].Ch = "40/10A"; p[12].Freq = 623.2500m;
			p[13].Ch = "40/36A"; p[13].Freq = 626.5000m;
			p[14].Ch = "40/52A"; p[14].Freq = 628.5000m;
			p[15].Ch = "40/56A"; p[15].Freq = 629.0000m;
			// The final entry, 630.2500, is the same value as UpperRangeLimit.
			p[16].Ch = "41/02A"; p[16].Freq = 630.2500m;
			psyst.LoadPresets(p);
			Program.PresetModels.add(ref psyst);
			psyst = null;
		}
		/// <summary>
		/// Builds the 16-channel Explorer 100 table for 606-614, which shares its model name with
		/// the 606-630 table. Its range, labels and GUID differ.
		/// </summary>
		static void Micron_EX100_606_614()
		{
			clsSystem psyst = new clsSystem();
			udtPresets[] p = new udtPresets[17];
			// The lower limit is 606.05, below the 606.125 used by the other three tables. This
			// table's lowest frequency, entry 13, sits exactly there.
			psyst.LowerRangeLimit = 606.05m;
			psyst.UpperRangeLimit = 613.85m;
			psyst.FreqStep = 25.0m / 1000.0m;
			psyst.Make = "Micron";
			psyst.Model = "Explorer 100 (16ch)";
			psyst.Range = "606-614";
			psyst.ModelID = new Guid("{90FABA23-639E-439D-A6C5-1B47A41D463A}");
			psyst.IsPrebuilt = true;
			psyst.IsBasicEdition = true;
			// Entries follow channel-label order, not frequency order. Entry 9 (606.675) is lower
			// than entry 8 (613.85), so any code relying on sorted input would have to sort first.
			p[1].Ch = "38A"; p[1].Freq = 606.125m;
			p[2].Ch = "38B"; p[2].Freq = 607.925m;
			p[3].Ch = "38C"; p[3].Freq = 608.3m;
			p[4].Ch = "38D"; p[4].Freq = 608.9m;
			p[5].Ch = "38E"; p[5].Freq = 611.825m;
			p[6].Ch = "38F"; p[6].Freq = 612.3m;
			p[7].Ch = "38G"; p[7].Freq = 613.0m;
			p[8].Ch = "38L"; p[8].Freq = 613.85m;
			p[9].Ch = "38N"; p[9].Freq = 606.675m;
			p[10].Ch = "38P"; p[10].Freq = 609.325m;
			p[11].Ch = "38T"; p[11].Freq = 613.525m;
			p[12].Ch = "38Y"; p[12].Freq = 607.375m;
			// Entries 13 to 16 switch to block/number labels. They supply both the table's
			// minimum, 606.05, and a value, 610.3, that falls between the lettered channels.
			p[13].Ch = "40/01"; p[13].Freq = 606.05m;
			p[14].Ch = "40/02"; p[14].Freq = 610.3m;
			p[15].Ch = "40/03"; p[15].Freq = 612.35m;
			p[16].Ch = "41/04"; p[16].Freq = 613.3m;
			// The limits 606.05 and 613.85 match the lowest entry (13) and the highest entry (8),
			// not the first and last slots.
			psyst.LoadPresets(p);
			Program.PresetModels.add(ref psyst);
			psyst = null;
		}
	}
}
