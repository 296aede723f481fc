/*
 * Builds the fixed-channel and generated-grid preset systems for one make and registers each one
 * in Program.PresetModels. Every method follows the same path. It constructs a fresh clsSystem,
 * sets the range limits, labels, frequency step, a fixed ModelID and the edition flags, fills a
 * udtPresets array from index 1, hands the array to LoadPresets, and adds the system by ref. The
 * methods share no state other than Program.PresetModels, and Create_Sennheiser_Models calls them
 * one after another. The table methods each list 16 labelled channels. The three grid methods
 * compute frequencies in a loop, and two of them skip a 6 MHz block by shifting the base frequency
 * part way through.
 */
using DevExpress.XtraEditors;
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace DRALAVIA
{
public partial class clsPresetModels
{
    /// <summary>
    /// Each preset method follows the same order: fill the system fields, build a 1-based preset
    /// table, hand it to LoadPresets, then register the system with Program.PresetModels.
    /// </summary>
    private static void Sennheiser_560_584_B()
    {
        // Each call builds a new clsSystem. Nothing here checks whether a system with this ModelID
        // is already in Program.PresetModels.
        var newSys = new clsSystem();
        // The int literals 560 and 584 convert implicitly to decimal. The limits are therefore the
        // round band edges, not the end presets 560.125 and 577.875, and nothing is stored between
        // 577.875 and 584.
        newSys.LowerRangeLimit = 560;
        newSys.UpperRangeLimit = 584;
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "560-584 B";
        // Convert.ToDecimal(double) keeps 15 significant digits, so 0.005 arrives as an exact
        // decimal step.
        newSys.FreqStep = Convert.ToDecimal(0.005);
        // The GUID is a fixed literal, so every run registers this model under the same ModelID.
        // Each preset method uses a different one.
        newSys.ModelID = new Guid("{1774CD2E-D69C-4e57-913A-07094359B6FF}");
        // IsBasicEdition is left unset here, while bank A of the same band, 560-584 A, sets it to
        // true.
        newSys.IsPrebuilt = true;

        // The array has 17 elements, but only indices 1–16 are filled, so element 0 stays at its
        // default value. The table is numbered from 1, and channel label (1/n) sits at index n.
        udtPresets[] presets = new udtPresets[17];
        // Channels 1 to 6 and 7 to 12 form two groups of six, starting at 560.125 and 572.125,
        // exactly 12 apart. Each group steps +0.5, +1.25, +2.25, +3.75 and +5.75 from its first
        // channel, for example 560.125 + 5.75 = 565.875.
        presets[1].Ch = "(1/1)";
        presets[1].Freq = Convert.ToDecimal(560.125);
        presets[2].Ch = "(1/2)";
        presets[2].Freq = Convert.ToDecimal(560.625);
        presets[3].Ch = "(1/3)";
        presets[3].Freq = Convert.ToDecimal(561.375);
        presets[4].Ch = "(1/4)";
        presets[4].Freq = Convert.ToDecimal(562.375);
        presets[5].Ch = "(1/5)";
        presets[5].Freq = Convert.ToDecimal(563.875);
        presets[6].Ch = "(1/6)";
        presets[6].Freq = Convert.ToDecimal(565.875);
        presets[7].Ch = "(1/7)";
        presets[7].Freq = Convert.ToDecimal(572.125);
        presets[8].Ch = "(1/8)";
        presets[8].Freq = Convert.ToDecimal(572.625);
        presets[9].Ch = "(1/9)";
        presets[9].Freq = Convert.ToDecimal(573.375);
        presets[10].Ch = "(1/10)";
        presets[10].Freq = Convert.ToDecimal(574.375);
        presets[11].Ch = "(1/11)";
        presets[11].Freq = Convert.ToDecimal(575.875);
        presets[12].Ch = "(1/12)";
        presets[12].Freq = Convert.ToDecimal(577.875);
        presets[13].Ch = "(1/13)";
        // Entries 13–16 fall back between earlier frequencies. The table follows channel
        // numbering, not ascending frequency.
        presets[13].Freq = Convert.ToDecimal(560.425);
        presets[14].Ch = "(1/14)";
        presets[14].Freq = Convert.ToDecimal(562.15);
        presets[15].Ch = "(1/15)";
        presets[15].Freq = Convert.ToDecimal(569.2);
        presets[16].Ch = "(1/16)";
        presets[16].Freq = Convert.ToDecimal(573.525);
        // The whole array goes to LoadPresets, slot 0 included. Slot 0 still holds a default
        // element, with Freq 0 and no Ch label.
        newSys.LoadPresets(presets);

        // newSys is passed by ref, so add receives the variable itself rather than a copy of the
        // reference.
        Program.PresetModels.add(ref newSys);
        // This only drops the local reference. The registered system stays reachable through
        // Program.PresetModels.
        newSys = null;
    }

    private static void Sennheiser_572_596_A()
    {
        var newSys = new clsSystem();
        // Here the limits equal the first and last preset frequencies (572.2 and 595.875), not the
        // rounded 572–596 in the Range label.
        newSys.LowerRangeLimit = Convert.ToDecimal(572.2);
        // 595.875 − 572.2 = 23.675, which is the span every table built on this offset pattern
        // covers.
        newSys.UpperRangeLimit = Convert.ToDecimal(595.875);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "572-596 A";
        newSys.FreqStep =  Convert.ToDecimal(0.005);
        newSys.ModelID =  new Guid("{7FC86A85-45C2-4152-9951-42A11901323E}");
        newSys.IsPrebuilt  = true;
        // IsBasicEdition is set only on some built-in models. Methods that omit this line leave
        // the property at whatever clsSystem gives it by default.
        newSys.IsBasicEdition  = true;

        udtPresets[] presets = new udtPresets[17];
        // The labels here are a bare "(n)" with no bank number. Channels 1 to 8 rise from 572.2 by
        // +0.5, +1.4, +2.0, +3.0, +4.2, +4.9 and +5.3. Channel 9 sits at +11.925 (584.125), and
        // channel 16 at +23.675 (595.875).
        presets[1].Ch = "(1)";
        presets[1].Freq = Convert.ToDecimal(572.2);
        presets[2].Ch = "(2)";
        presets[2].Freq = Convert.ToDecimal (572.7);
        presets[3].Ch = "(3)";
        presets[3].Freq = Convert.ToDecimal (573.6);
        presets[4].Ch = "(4)";
        presets[4].Freq = Convert.ToDecimal (574.2);
        presets[5].Ch = "(5)";
        presets[5].Freq = Convert.ToDecimal (575.2);
        presets[6].Ch = "(6)";
        presets[6].Freq = Convert.ToDecimal (576.4);
        presets[7].Ch = "(7)";
        presets[7].Freq = Convert.ToDecimal (577.1);
        presets[8].Ch = "(8)";
        presets[8].Freq = Convert.ToDecimal (577.5);
        presets[9].Ch = "(9)";
        presets[9].Freq = Convert.ToDecimal (584.125);
        presets[10].Ch = "(10)";
        presets[10].Freq = Convert.ToDecimal (586.275);
        presets[11].Ch = "(11)";
        presets[11].Freq = Convert.ToDecimal (587);
        presets[12].Ch = "(12)";
        presets[12].Freq = Convert.ToDecimal (588.275);
        presets[13].Ch = "(13)";
        presets[13].Freq = Convert.ToDecimal (590.125);
        presets[14].Ch = "(14)";
        presets[14].Freq = Convert.ToDecimal (591);
        presets[15].Ch = "(15)";
        presets[15].Freq = Convert.ToDecimal (593.575);
        presets[16].Ch = "(16)";
        presets[16].Freq = Convert.ToDecimal (595.875);
        newSys.LoadPresets(presets);

        // The registered system is complete at this point, because LoadPresets has already run on
        // it.
        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_584_608_A()
    {
        var newSys = new clsSystem();
        // Both limits come from the end presets, and 607.875 − 584.2 gives the same 23.675 span as
        // 572-596 A.
        newSys.LowerRangeLimit = Convert.ToDecimal(584.2);
        newSys.UpperRangeLimit = Convert.ToDecimal(607.875);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "584-608 A";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{8A4CE9BD-DDFF-4a58-B184-AC77F5B8A606}");
        newSys.IsPrebuilt = true;
        newSys.IsBasicEdition = true;

        udtPresets[] presets = new udtPresets[17];
        // The channel values repeat the 572-596 A offsets shifted up by 12, for example 572.7 + 12
        // = 584.7. Only the labels differ, with bank 0 written into each one.
        presets[1].Ch = "(0/1)";
        presets[1].Freq = Convert.ToDecimal (584.2);
        presets[2].Ch = "(0/2)";
        presets[2].Freq = Convert.ToDecimal (584.7);
        presets[3].Ch = "(0/3)";
        presets[3].Freq = Convert.ToDecimal (585.6);
        presets[4].Ch = "(0/4)";
        presets[4].Freq = Convert.ToDecimal (586.2);
        presets[5].Ch = "(0/5)";
        presets[5].Freq = Convert.ToDecimal (587.2);
        presets[6].Ch = "(0/6)";
        presets[6].Freq = Convert.ToDecimal (588.4);
        presets[7].Ch = "(0/7)";
        presets[7].Freq = Convert.ToDecimal (589.1);
        presets[8].Ch = "(0/8)";
        presets[8].Freq = Convert.ToDecimal (589.5);
        presets[9].Ch = "(0/9)";
        presets[9].Freq = Convert.ToDecimal (596.125);
        presets[10].Ch = "(0/10)";
        presets[10].Freq = Convert.ToDecimal (598.275);
        presets[11].Ch = "(0/11)";
        presets[11].Freq = Convert.ToDecimal (599);
        presets[12].Ch = "(0/12)";
        presets[12].Freq = Convert.ToDecimal (600.275);
        presets[13].Ch = "(0/13)";
        presets[13].Freq = Convert.ToDecimal (602.125);
        presets[14].Ch = "(0/14)";
        presets[14].Freq = Convert.ToDecimal (603);
        presets[15].Ch = "(0/15)";
        presets[15].Freq = Convert.ToDecimal (605.575);
        presets[16].Ch = "(0/16)";
        presets[16].Freq = Convert.ToDecimal (607.875);

        newSys.LoadPresets(presets);
        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_584_608_B()
    {
        var newSys = new clsSystem();
        // The lower limit is 590.125, the lowest preset here, even though the Range label starts
        // at 584.
        newSys.LowerRangeLimit = Convert.ToDecimal(590.125);
        // 607.875 is channel 12, the highest preset. The out-of-order channels 13 to 16 all stay
        // below it.
        newSys.UpperRangeLimit = Convert.ToDecimal(607.875);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "584-608 B";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{CD240D1C-C1DF-4502-8987-C4762B174B2A}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        // Channels 1 to 12 use the same two six-channel groups as 560-584 B, here starting at
        // 590.125 and 602.125. For example, 590.125 + 5.75 = 595.875.
        presets[1].Ch = "(1)";
        presets[1].Freq = Convert.ToDecimal( 590.125);
        presets[2].Ch = "(2)";
        presets[2].Freq = Convert.ToDecimal( 590.625);
        presets[3].Ch = "(3)";
        presets[3].Freq = Convert.ToDecimal( 591.375);
        presets[4].Ch = "(4)";
        presets[4].Freq = Convert.ToDecimal( 592.375);
        presets[5].Ch = "(5)";
        presets[5].Freq = Convert.ToDecimal( 593.875);
        presets[6].Ch = "(6)";
        presets[6].Freq = Convert.ToDecimal( 595.875);
        presets[7].Ch = "(7)";
        presets[7].Freq = Convert.ToDecimal( 602.125);
        presets[8].Ch = "(8)";
        presets[8].Freq = Convert.ToDecimal( 602.625);
        presets[9].Ch = "(9)";
        presets[9].Freq = Convert.ToDecimal( 603.375);
        presets[10].Ch = "(10)";
        presets[10].Freq = Convert.ToDecimal( 604.375);
        presets[11].Ch = "(11)";
        presets[11].Freq = Convert.ToDecimal( 605.875);
        presets[12].Ch = "(12)";
        presets[12].Freq = Convert.ToDecimal( 607.875);
        presets[13].Ch = "(13)";
        // Channels 13–16 lie inside the span covered by channels 1–12 and are not in frequency
        // order.
        presets[13].Freq = Convert.ToDecimal( 596.625);
        presets[14].Ch = "(14)";
        presets[14].Freq = Convert.ToDecimal (601.7);
        presets[15].Ch = "(15)";
        presets[15].Freq = Convert.ToDecimal(602.425  );
        presets[16].Ch = "(16)";
        presets[16].Freq = Convert.ToDecimal (604.15);
       
        newSys.LoadPresets(presets);
        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_614_638()
    {
        var newSys = new clsSystem();
        // The limits are the round band edges 614 and 638. The presets run from 614.2 to 637.875
        // on the 572-596 A offsets, but their labels carry the "(1/n)" bank-1 form.
        newSys.LowerRangeLimit = Convert.ToDecimal(614);
        newSys.UpperRangeLimit = Convert.ToDecimal(638);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "614-638";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{F0C377FC-15F7-441f-B6D3-B6E96640267C}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        presets[1].Ch = "(1/1)";
        presets[1].Freq = Convert.ToDecimal( 614.2);
        presets[2].Ch = "(1/2)";
        presets[2].Freq = Convert.ToDecimal( 614.7);
        presets[3].Ch = "(1/3)";
        presets[3].Freq = Convert.ToDecimal( 615.6);
        presets[4].Ch = "(1/4)";
        presets[4].Freq = Convert.ToDecimal( 616.2);
        presets[5].Ch = "(1/5)";
        presets[5].Freq = Convert.ToDecimal( 617.2);
        presets[6].Ch = "(1/6)";
        presets[6].Freq = Convert.ToDecimal( 618.4);
        presets[7].Ch = "(1/7)";
        presets[7].Freq = Convert.ToDecimal( 619.1);
        presets[8].Ch = "(1/8)";
        presets[8].Freq = Convert.ToDecimal( 619.5);
        presets[9].Ch = "(1/9)";
        presets[9].Freq = Convert.ToDecimal( 626.125);
        presets[10].Ch = "(1/10)";
        presets[10].Freq = Convert.ToDecimal( 628.275);
        presets[11].Ch = "(1/11)";
        presets[11].Freq = Convert.ToDecimal( 629);
        presets[12].Ch = "(1/12)";
        presets[12].Freq = Convert.ToDecimal( 630.275);
        presets[13].Ch = "(1/13)";
        presets[13].Freq = Convert.ToDecimal( 632.125);
        presets[14].Ch = "(1/14)";
        presets[14].Freq = Convert.ToDecimal( 633);
        presets[15].Ch = "(1/15)";
        presets[15].Freq = Convert.ToDecimal( 635.575);
        presets[16].Ch = "(1/16)";
        presets[16].Freq = Convert.ToDecimal( 637.875);
       
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_638_662_A()
    {
        var newSys = new clsSystem();
        // The round limits 638 and 662 enclose presets from 638.125 to 661.5. Channels 2 to 8 rise
        // from 638.125 by +0.875, +3.45, +5.75, +6.375, +8.525, +9.65 and +10.125. 560-584 A and
        // 674-698 A use the same offsets from their own first channel.
        newSys.LowerRangeLimit = Convert.ToDecimal(638);
        newSys.UpperRangeLimit = Convert.ToDecimal(662);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "638-662 A";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{58EAF408-DD3A-45d5-9C23-30684C09AED3}");
        newSys.IsPrebuilt = true;
        newSys.IsBasicEdition = true;

        udtPresets[] presets = new udtPresets[17];
        // Channel 9 is 638.125 + 18.075 = 656.2, and the last eight channels then follow the +0.5
        // to +5.3 steps of 572-596 A.
        presets[1].Ch = "(1)";
        presets[1].Freq = Convert.ToDecimal (638.125);
        presets[2].Ch = "(2)";
        presets[2].Freq = Convert.ToDecimal (639);
        presets[3].Ch = "(3)";
        presets[3].Freq = Convert.ToDecimal (641.575);
        presets[4].Ch = "(4)";
        presets[4].Freq = Convert.ToDecimal (643.875);
        presets[5].Ch = "(5)";
        presets[5].Freq = Convert.ToDecimal (644.5);
        presets[6].Ch = "(6)";
        presets[6].Freq = Convert.ToDecimal (646.65);
        presets[7].Ch = "(7)";
        presets[7].Freq = Convert.ToDecimal (647.775);
        presets[8].Ch = "(8)";
        presets[8].Freq = Convert.ToDecimal (648.25);
        presets[9].Ch = "(9)";
        presets[9].Freq = Convert.ToDecimal (656.2);
        presets[10].Ch = "(10)";
        presets[10].Freq = Convert.ToDecimal (656.7);
        presets[11].Ch = "(11)";
        presets[11].Freq = Convert.ToDecimal (657.6);
        presets[12].Ch = "(12)";
        presets[12].Freq = Convert.ToDecimal (658.2);
        presets[13].Ch = "(13)";
        presets[13].Freq = Convert.ToDecimal (659.2);
        presets[14].Ch = "(14)";
        presets[14].Freq = Convert.ToDecimal (660.4);
        presets[15].Ch = "(15)";
        presets[15].Freq = Convert.ToDecimal (661.1);
        presets[16].Ch = "(16)";
        presets[16].Freq = Convert.ToDecimal (661.5);
      
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_638_662_B()
    {
        var newSys = new clsSystem();
        // The limits match bank A, but the highest preset here is 655.875. That leaves 6.125 MHz
        // below the 662 limit with no factory channel.
        newSys.LowerRangeLimit = Convert.ToDecimal(638);
        newSys.UpperRangeLimit = Convert.ToDecimal(662);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "638-662 B";
        newSys.FreqStep =Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{D6516780-B7B1-495e-9513-B0CEB03B6C5B}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        // Channels 1 to 12 repeat the two-group shape of 560-584 B from 638.125 and 650.125.
        // Channels 13 to 16 sit at +0.3, +2.025, +7.075 and +11.4 from channel 1.
        presets[1].Ch = "(1)";
        presets[1].Freq = Convert.ToDecimal (638.125);
        presets[2].Ch = "(2)";
        presets[2].Freq = Convert.ToDecimal (638.625);
        presets[3].Ch = "(3)";
        presets[3].Freq = Convert.ToDecimal (639.375);
        presets[4].Ch = "(4)";
        presets[4].Freq = Convert.ToDecimal (640.375);
        presets[5].Ch = "(5)";
        presets[5].Freq = Convert.ToDecimal (641.875);
        presets[6].Ch = "(6)";
        presets[6].Freq = Convert.ToDecimal (643.875);
        presets[7].Ch = "(7)";
        presets[7].Freq = Convert.ToDecimal (650.125);
        presets[8].Ch = "(8)";
        presets[8].Freq = Convert.ToDecimal (650.625);
        presets[9].Ch = "(9)";
        presets[9].Freq = Convert.ToDecimal (651.375);
        presets[10].Ch = "(10)";
        presets[10].Freq = Convert.ToDecimal (652.375);
        presets[11].Ch = "(11)";
        presets[11].Freq = Convert.ToDecimal (653.875);
        presets[12].Ch = "(12)";
        presets[12].Freq = Convert.ToDecimal (655.875);
        presets[13].Ch = "(13)";
        presets[13].Freq = Convert.ToDecimal (638.425);
        presets[14].Ch = "(14)";
        presets[14].Freq = Convert.ToDecimal (640.15);
        presets[15].Ch = "(15)";
        presets[15].Freq = Convert.ToDecimal (645.2);
        presets[16].Ch = "(16)";
        presets[16].Freq = Convert.ToDecimal (649.525);
      
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_674_697_A()
    {
        var newSys = new clsSystem();
        // The lower limit equals channel 1 exactly, so the reported range starts on a stored
        // preset.
        newSys.LowerRangeLimit = Convert.ToDecimal(674.125);
        // The label reads 674-698, but the upper limit is the highest preset, 697.5.
        newSys.UpperRangeLimit = Convert.ToDecimal (697.5);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "674-698 A";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{2A356FD9-1E87-45c1-9D7C-0E464C8E7ADA}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        // The frequencies repeat the 638-662 A offsets from 674.125. For example, channel 9 is
        // 674.125 + 18.075 = 692.2.
        presets[1].Ch = "(0/1)";
        presets[1].Freq = Convert.ToDecimal (674.125);
        presets[2].Ch = "(0/2)";
        presets[2].Freq = Convert.ToDecimal (675);
        presets[3].Ch = "(0/3)";
        presets[3].Freq = Convert.ToDecimal (677.575);
        presets[4].Ch = "(0/4)";
        presets[4].Freq = Convert.ToDecimal (679.875);
        presets[5].Ch = "(0/5)";
        presets[5].Freq = Convert.ToDecimal (680.5);
        presets[6].Ch = "(0/6)";
        presets[6].Freq = Convert.ToDecimal (682.65);
        presets[7].Ch = "(0/7)";
        presets[7].Freq = Convert.ToDecimal (683.775);
        presets[8].Ch = "(0/8)";
        presets[8].Freq = Convert.ToDecimal (684.25);
        presets[9].Ch = "(0/9)";
        presets[9].Freq = Convert.ToDecimal (692.2);
        presets[10].Ch = "(0/10)";
        presets[10].Freq = Convert.ToDecimal (692.7);
        presets[11].Ch = "(0/11)";
        presets[11].Freq = Convert.ToDecimal (693.6);
        presets[12].Ch = "(0/12)";
        presets[12].Freq = Convert.ToDecimal (694.2);
        presets[13].Ch = "(0/13)";
        presets[13].Freq = Convert.ToDecimal (695.2);
        presets[14].Ch = "(0/14)";
        presets[14].Freq = Convert.ToDecimal (696.4);
        presets[15].Ch = "(0/15)";
        presets[15].Freq = Convert.ToDecimal (697.1);
        presets[16].Ch = "(0/16)";
        presets[16].Freq = Convert.ToDecimal (697.5);
       
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_674_697_B()
    {
        var newSys = new clsSystem();
        newSys.LowerRangeLimit = Convert.ToDecimal(674.125);
        // The upper limit is 691.875, the highest preset in this table, rather than the 698 in the
        // label.
        newSys.UpperRangeLimit = Convert.ToDecimal (691.875);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "674-698 B";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{1A6AE5C9-8747-4af1-B3A4-7EE8202C11A7}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        // The gap between the groups is again 12, from 674.125 to 686.125. Channels 13 to 16 use
        // the +0.3, +2.025, +7.075 and +11.4 offsets of 638-662 B.
        presets[1].Ch = "(1/1)";
        presets[1].Freq = Convert.ToDecimal (674.125);
        presets[2].Ch = "(1/2)";
        presets[2].Freq = Convert.ToDecimal (674.625);
        presets[3].Ch = "(1/3)";
        presets[3].Freq = Convert.ToDecimal (675.375);
        presets[4].Ch = "(1/4)";
        presets[4].Freq = Convert.ToDecimal (676.375);
        presets[5].Ch = "(1/5)";
        presets[5].Freq = Convert.ToDecimal (677.875);
        presets[6].Ch = "(1/6)";
        presets[6].Freq = Convert.ToDecimal (679.875);
        presets[7].Ch = "(1/7)";
        presets[7].Freq = Convert.ToDecimal (686.125);
        presets[8].Ch = "(1/8)";
        presets[8].Freq = Convert.ToDecimal (686.625);
        presets[9].Ch = "(1/9)";
        presets[9].Freq = Convert.ToDecimal (687.375);
        presets[10].Ch = "(1/10)";
        presets[10].Freq = Convert.ToDecimal (688.375);
        presets[11].Ch = "(1/11)";
        presets[11].Freq = Convert.ToDecimal (689.875);
        presets[12].Ch = "(1/12)";
        presets[12].Freq = Convert.ToDecimal (691.875);
        presets[13].Ch = "(1/13)";
        presets[13].Freq = Convert.ToDecimal (674.425);
        presets[14].Ch = "(1/14)";
        presets[14].Freq = Convert.ToDecimal (676.15);
        presets[15].Ch = "(1/15)";
        presets[15].Freq = Convert.ToDecimal (681.2);
        presets[16].Ch = "(1/16)";
        presets[16].Freq = Convert.ToDecimal (685.525);

        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_722_746_A()
    {
        var newSys = new clsSystem();
        // The round limits 722 and 746 enclose presets from 722.2 to 745.875, the same +23.675
        // span as the other bank-A tables that start on a .2 value.
        newSys.LowerRangeLimit = Convert.ToDecimal(722);
        newSys.UpperRangeLimit = Convert.ToDecimal(746);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "722-746 A";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{BBD6BF86-BFF7-4132-812D-21CB1A440777}");
        newSys.IsPrebuilt = true;
        newSys.IsBasicEdition = true;

        udtPresets[] presets = new udtPresets[17];
        presets[1].Ch = "(0/1)";
        presets[1].Freq = Convert.ToDecimal (722.2);
        presets[2].Ch = "(0/2)";
        presets[2].Freq = Convert.ToDecimal (722.7);
        presets[3].Ch = "(0/3)";
        presets[3].Freq = Convert.ToDecimal (723.6);
        presets[4].Ch = "(0/4)";
        presets[4].Freq = Convert.ToDecimal (724.2);
        presets[5].Ch = "(0/5)";
        presets[5].Freq = Convert.ToDecimal (725.2);
        presets[6].Ch = "(0/6)";
        presets[6].Freq = Convert.ToDecimal (726.4);
        presets[7].Ch = "(0/7)";
        presets[7].Freq = Convert.ToDecimal (727.1);
        presets[8].Ch = "(0/8)";
        presets[8].Freq = Convert.ToDecimal (727.5);
        presets[9].Ch = "(0/9)";
        presets[9].Freq = Convert.ToDecimal (734.125);
        presets[10].Ch = "(0/10)";
        presets[10].Freq = Convert.ToDecimal (736.275);
        presets[11].Ch = "(0/11)";
        presets[11].Freq = Convert.ToDecimal (737);
        presets[12].Ch = "(0/12)";
        presets[12].Freq = Convert.ToDecimal (738.275);
        presets[13].Ch = "(0/13)";
        presets[13].Freq = Convert.ToDecimal (740.125);
        presets[14].Ch = "(0/14)";
        presets[14].Freq = Convert.ToDecimal (741);
        presets[15].Ch = "(0/15)";
        presets[15].Freq = Convert.ToDecimal (743.575);
        presets[16].Ch = "(0/16)";
        presets[16].Freq = Convert.ToDecimal (745.875);
     
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    private static void Sennheiser_722_746_B()
    {
        var newSys = new clsSystem();
        // These are the same round limits as bank A, while this bank's presets span 728.125 to
        // 745.875.
        newSys.LowerRangeLimit = Convert.ToDecimal(722);
        newSys.UpperRangeLimit = Convert.ToDecimal(746);
        newSys.Make = "Sennheiser";
        newSys.Model = " ";
        newSys.Range = "722-746 B";
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.ModelID = new Guid("{A2D4A28A-D3B5-453a-B3B2-158B60048A23}");
        newSys.IsPrebuilt = true;

        udtPresets[] presets = new udtPresets[17];
        presets[1].Ch = "(1/1)";
        // Presets start at 728.125, above the 722 lower limit, so the low end of the range has no
        // factory channel.
        presets[1].Freq = Convert.ToDecimal (728.125);
        presets[2].Ch = "(1/2)";
        presets[2].Freq = Convert.ToDecimal (728.625);
        presets[3].Ch = "(1/3)";
        presets[3].Freq = Convert.ToDecimal (729.375);
        presets[4].Ch = "(1/4)";
        presets[4].Freq = Convert.ToDecimal (730.375);
        presets[5].Ch = "(1/5)";
        presets[5].Freq = Convert.ToDecimal (731.875);
        presets[6].Ch = "(1/6)";
        presets[6].Freq = Convert.ToDecimal (733.875);
        presets[7].Ch = "(1/7)";
        // Channel 7 starts the second six-channel group, 12 above channel 1 at 728.125. Channels
        // 13 to 16 sit at +6.5, +11.575, +12.3 and +14.025 from channel 1, the same offsets as
        // 584-608 B.
        presets[7].Freq = Convert.ToDecimal (740.125);
        presets[8].Ch = "(1/8)";
        presets[8].Freq = Convert.ToDecimal (740.625);
        presets[9].Ch = "(1/9)";
        presets[9].Freq = Convert.ToDecimal (741.375);
        presets[10].Ch = "(1/10)";
        presets[10].Freq = Convert.ToDecimal (742.375);
        presets[11].Ch = "(1/11)";
        presets[11].Freq = Convert.ToDecimal (743.875);
        presets[12].Ch = "(1/12)";
        presets[12].Freq = Convert.ToDecimal (745.875);
        presets[13].Ch = "(1/13)";
        presets[13].Freq = Convert.ToDecimal (734.625);
        presets[14].Ch = "(1/14)";
        presets[14].Freq = Convert.ToDecimal (739.7);
        presets[15].Ch = "(1/15)";
        presets[15].Freq = Convert.ToDecimal (740.425);
        presets[16].Ch = "(1/16)";
        presets[16].Freq = Convert.ToDecimal (742.15);
       
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

    /// <summary>
    /// Unlike the fixed tables above, this model generates its channels from a start frequency and
    /// a 0.025 spacing instead of listing them.
    /// </summary>
    private static void Sennheiser_3732_II_L_US()
    {
        int nChannel = 0;
        // firsFreq serves as both the lower range limit and the base of the channel grid. The loop
        // may move it later, so LowerRangeLimit is assigned from it before the loop.
        decimal firsFreq = Convert.ToDecimal(470.0);

        var newSys = new clsSystem();
        newSys.LowerRangeLimit = firsFreq;
        // The array-size formula below repeats 638 as its own literal instead of reading
        // UpperRangeLimit. If the limit changes, the channel count no longer ends on it unless
        // both values move together.
        newSys.UpperRangeLimit = Convert.ToDecimal(638.0);
        newSys.Make = "Sennheiser";
        newSys.Model = "EM3732-II";
        newSys.Range = "L-US";
        newSys.ModelID = new Guid("{773E6860-82F5-4D8D-AB7C-4F6C0E2D4778}");
        newSys.IsBasicEdition = false;
        newSys.IsPrebuilt = true;

        // Size = (638 − 470) / 0.025 − 240 + 1 = 6720 − 240 + 1 = 6481. That gives channels
        // 1–6480, with index 0 unused. The 240 removed steps equal 6 MHz at 0.025 spacing.
        udtPresets[] presets = new udtPresets[Convert.ToInt32((Convert.ToDecimal(638) - firsFreq) / Convert.ToDecimal(0.025) - Convert.ToDecimal(240)) + 1];

        // x carries the previous channel's frequency from one pass to the next. Starting it at 0
        // keeps the jump test false for channel 1.
        decimal x = 0;
        // GetUpperBound(0) is the last index, so the loop fills indices 1 through Length − 1
        // inclusive.
        for (nChannel = 1; nChannel <= presets.GetUpperBound(0); nChannel++)
        {
            // This tests x from the previous pass before x is recomputed, so any move of firsFreq
            // affects only the current and later channels.
            if (x == Convert.ToDecimal(607.975))
            {
                // Channel 5520 is 470 + 5519 × 0.025 = 607.975. On the next pass the base becomes
                // 476.025, the 6 MHz gap plus one 0.025 step. Channel 5521 is then 476.025 + 5520
                // × 0.025 = 614.025, so 608.000 to 614.000 gets no channel.
                firsFreq = firsFreq + Convert.ToDecimal(6.025);
            }
            // Each channel's frequency is computed from the base and the channel index, not
            // accumulated, so decimal rounding cannot build up across channels.
            x = firsFreq + (decimal)(nChannel - 1) * Convert.ToDecimal(0.025);
            // After the jump every x is at least 614.025, so the test never matches again and the
            // base shifts only once. Channel 6480 ends at 476.025 + 6479 × 0.025 = 638.000.
            presets[nChannel].Freq = x;
        }
        // Only Freq was written in the loop, so every generated preset reaches LoadPresets with a
        // default Ch.
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }


    /// <summary>
    /// This generates a uniform 0.025 grid with no gap across the full 614–698 range.
    /// </summary>
    private static void Sennheiser_3732_II_N_US()
    {
        int nChannel= 0;
     
        var newSys = new clsSystem();
        newSys.LowerRangeLimit = Convert.ToDecimal(614);
        newSys.UpperRangeLimit = Convert.ToDecimal(698);
        // This FreqStep of 0.025 matches the spacing the loop below uses for the generated
        // channels.
        newSys.FreqStep = Convert.ToDecimal(0.025);
        newSys.Make = "Sennheiser";
        newSys.Model = "EM3732-II";
        newSys.Range = "N-US";
        newSys.ModelID =new Guid("{09E56517-6449-4E6F-A6D2-2AD030F99C40}");
        newSys.IsBasicEdition = false;
        newSys.IsPrebuilt = true;

        // 3361 channels: 614 + (3361 − 1) × 0.025 = 614 + 84 = 698, so the last channel lands
        // exactly on UpperRangeLimit.
        udtPresets[] presets = new udtPresets[Convert.ToInt32(3361.0) + 1];

        // No jump test is needed here. Channel 1 is 614.000, channel 2 is 614.025, and channel
        // 3361 is 698.000, each computed directly from its index.
        for (nChannel = 1; nChannel <= presets.GetUpperBound(0); nChannel++)
            presets[nChannel].Freq = (Convert.ToDecimal(614.0) + (decimal)(nChannel - 1) * Convert.ToDecimal(0.025));

        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }


    /// <summary>
    /// This generates a 0.005 grid from 548 to 638 and leaves out a 6 MHz block above 607.995.
    /// </summary>
    private static void Sennheiser_3732_C()
    {
        var nChannel = 0;
        // The start value of firsFreq is read into LowerRangeLimit before the loop, which later
        // moves it to 554.005.
        var firsFreq = Convert.ToDecimal(548.0);

        var newSys = new clsSystem();
        // If this assignment came after the loop, the lower limit would read 554.005 instead of
        // 548.
        newSys.LowerRangeLimit = firsFreq;
        // As in L-US, the 638 in the size formula below is a separate literal. Changing one of the
        // two without the other stops the last channel from landing on the limit.
        newSys.UpperRangeLimit = Convert.ToDecimal(638.0);
        newSys.FreqStep = Convert.ToDecimal(0.005);
        newSys.Make = "Sennheiser";
        newSys.Model = "EM3732";
        newSys.Range = "C";
        newSys.ModelID = new Guid("{ECB7F198-9D65-4768-B61D-94AA36F11106}");
        newSys.IsBasicEdition = false;
        newSys.IsPrebuilt = true;
    
        // Size = (638 − 548) / 0.005 − 1200 + 1 = 18000 − 1200 + 1 = 16801, giving channels
        // 1–16800. The 1200 removed steps are the 6 MHz skipped by the jump below.
        udtPresets[] presets = new udtPresets[Convert.ToInt32( (Convert.ToDecimal(638) - firsFreq) / Convert.ToDecimal(0.005) - Convert.ToDecimal(1200.0)) + 1];

        // x starts at 0 so the jump test cannot fire on the first pass.
        decimal x = 0;
        for (nChannel = 1; nChannel <= presets.GetUpperBound(0); nChannel++)
        {
            // Channel 12000 is 548 + 11999 × 0.005 = 607.995. On the next pass this test matches
            // and shifts the base by 6.005. Channel 12001 then becomes 554.005 + 12000 × 0.005 =
            // 614.005, so 608.000–614.000 is skipped. The comparison must stay exact and must run
            // before x is recomputed, or the jump never happens.
            if (x == Convert.ToDecimal(607.995))
            {
                // 6.005 is the 6 MHz gap plus one 0.005 step. Without the shift, channel 12001
                // would be 608.000. With it, that channel moves past the whole 608.000 to 614.000
                // block, which holds 1201 grid points.
                firsFreq = firsFreq + Convert.ToDecimal(6.005);
            }
            // After the jump, the last channel is 554.005 + 16799 × 0.005 = 638.000, which matches
            // UpperRangeLimit.
            x = firsFreq + (decimal)(nChannel - 1) * Convert.ToDecimal(0.005);
            // Once the base has moved, x never falls back to 607.995, so the shift happens exactly
            // once. Channels 12001 to 16800 are the 4800 points from 614.005 to 638.000.
            presets[nChannel].Freq = x;
        }
        // Only Freq is set on these generated presets. Ch keeps its default value, unlike the
        // labeled tables above.
        newSys.LoadPresets(presets);

        Program.PresetModels.add(ref newSys);
        newSys = null;
    }

}
}
