/*
 * Registers two fixed Shure SLX preset models in the program-wide collection Program.PresetModels,
 * one for the L4 range and one for the H5 range. Each private static method builds a new
 * clsSystem, sets its frequency limits, descriptive text, a hard-coded Guid and two flags, then
 * fills a 73-slot udtPresets array with 72 labelled channel frequencies. It passes that array to
 * LoadPresets and only afterwards adds the object to the collection. The two methods share no
 * state beyond Program.PresetModels, and every H5 frequency and limit is the matching L4 value
 * minus exactly 120, so the two tables have identical layout and spacing.
 */
using System;
using System.Windows.Forms;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        /// Builds the L4 preset model and adds it to Program.PresetModels. Each call creates and
        /// adds a fresh clsSystem, so calling it twice would add two objects with the same ModelID.
        /// </summary>
        private static void Shure_SLX_L4_Groups()
        {
            // The object is fully configured and loaded with presets before anything else can
            // reach it through Program.PresetModels.
            clsSystem sys = new clsSystem();
            // The limits are exactly the lowest and highest preset frequencies below: G3,C1 sits
            // at 638.2 and G6,C12 at 661.8. Every table entry therefore falls inside the closed
            // interval, and both endpoints are used.
            sys.LowerRangeLimit = (decimal)638.2;
            sys.UpperRangeLimit = (decimal)661.8;
            // Make, Model and Range are plain text. Together they distinguish this preset from the
            // H5 one, which differs only in Range.
            sys.Make = "Shure";
            sys.Model = "SLX";
            sys.Range = "L4 Groups";
            // The Guid is a constant literal rather than a newly generated one. The same model
            // therefore carries the same ModelID on every run. The H5 method uses a different
            // literal.
            sys.ModelID = new Guid("{c5461fc5-5610-4b65-8057-7b0a7657c107}");
            // Both flags are set to true for each model in this file.
            sys.IsPrebuilt = true;
            sys.IsBasicEdition = true;
            // The array has 73 slots, but only indices 1 through 72 are filled. Slot 0 is never
            // assigned and keeps the default value of udtPresets.
            udtPresets[] udtChannel = new udtPresets[73];
            {
                // Entries follow the pattern index = (group - 1) * 12 + channel, with labels in
                // the form "G<group>,C<channel>". For example, G4,C3 gives (4 - 1) * 12 + 3 = 39,
                // which matches the entry further down. Inserting or removing an entry means
                // renumbering every later index.
                udtChannel[1].Ch = "G1,C1";
                // Values are double literals cast to decimal. The (decimal) cast is what lets them
                // be stored in Freq, which is decimal as the casts show.
                udtChannel[1].Freq = (decimal)638.4;
                udtChannel[2].Ch = "G1,C2";
                udtChannel[2].Freq = (decimal)641.5;
                udtChannel[3].Ch = "G1,C3";
                udtChannel[3].Freq = (decimal)643.575;
                udtChannel[4].Ch = "G1,C4";
                udtChannel[4].Freq = (decimal)645.05;
                udtChannel[5].Ch = "G1,C5";
                udtChannel[5].Freq = (decimal)647.425;
                udtChannel[6].Ch = "G1,C6";
                udtChannel[6].Freq = (decimal)649.2;
                udtChannel[7].Ch = "G1,C7";
                udtChannel[7].Freq = (decimal)652.45;
                udtChannel[8].Ch = "G1,C8";
                udtChannel[8].Freq = (decimal)653.65;
                udtChannel[9].Ch = "G1,C9";
                udtChannel[9].Freq = (decimal)655.275;
                udtChannel[10].Ch = "G1,C10";
                udtChannel[10].Freq = (decimal)657.775;
                udtChannel[11].Ch = "G1,C11";
                udtChannel[11].Freq = (decimal)659.5;
                udtChannel[12].Ch = "G1,C12";
                udtChannel[12].Freq = (decimal)660.75;
                // Group 2 begins at index 13. Within every group, frequencies rise with the
                // channel number, although groups interleave with one another across the whole
                // range.
                udtChannel[13].Ch = "G2,C1";
                udtChannel[13].Freq = (decimal)639.25;
                udtChannel[14].Ch = "G2,C2";
                udtChannel[14].Freq = (decimal)640.5;
                udtChannel[15].Ch = "G2,C3";
                udtChannel[15].Freq = (decimal)642.225;
                udtChannel[16].Ch = "G2,C4";
                udtChannel[16].Freq = (decimal)644.725;
                udtChannel[17].Ch = "G2,C5";
                udtChannel[17].Freq = (decimal)646.35;
                udtChannel[18].Ch = "G2,C6";
                udtChannel[18].Freq = (decimal)647.55;
                udtChannel[19].Ch = "G2,C7";
                udtChannel[19].Freq = (decimal)650.8;
                udtChannel[20].Ch = "G2,C8";
                udtChannel[20].Freq = (decimal)652.575;
                udtChannel[21].Ch = "G2,C9";
                udtChannel[21].Freq = (decimal)654.95;
                udtChannel[22].Ch = "G2,C10";
                udtChannel[22].Freq = (decimal)656.425;
                udtChannel[23].Ch = "G2,C11";
                udtChannel[23].Freq = (decimal)658.5;
                udtChannel[24].Ch = "G2,C12";
                udtChannel[24].Freq = (decimal)661.6;
                // Group 3 begins at index 25.
                udtChannel[25].Ch = "G3,C1";
                // This entry equals LowerRangeLimit exactly. Raising that limit would leave this
                // preset outside the range.
                udtChannel[25].Freq = (decimal)638.2;
                udtChannel[26].Ch = "G3,C2";
                udtChannel[26].Freq = (decimal)639.675;
                udtChannel[27].Ch = "G3,C3";
                udtChannel[27].Freq = (decimal)640.8;
                udtChannel[28].Ch = "G3,C4";
                udtChannel[28].Freq = (decimal)642.45;
                udtChannel[29].Ch = "G3,C5";
                udtChannel[29].Freq = (decimal)643.75;
                udtChannel[30].Ch = "G3,C6";
                udtChannel[30].Freq = (decimal)646.2;
                udtChannel[31].Ch = "G3,C7";
                udtChannel[31].Freq = (decimal)648.325;
                udtChannel[32].Ch = "G3,C8";
                udtChannel[32].Freq = (decimal)652.225;
                udtChannel[33].Ch = "G3,C9";
                udtChannel[33].Freq = (decimal)654.525;
                udtChannel[34].Ch = "G3,C10";
                udtChannel[34].Freq = (decimal)656.575;
                udtChannel[35].Ch = "G3,C11";
                udtChannel[35].Freq = (decimal)659.6;
                udtChannel[36].Ch = "G3,C12";
                udtChannel[36].Freq = (decimal)661.575;
                // Group 4 begins at index 37. Its frequencies can lie close to those of other
                // groups, for example G4,C6 at 648.25 against G3,C7 at 648.325.
                udtChannel[37].Ch = "G4,C1";
                udtChannel[37].Freq = (decimal)639.775;
                udtChannel[38].Ch = "G4,C2";
                udtChannel[38].Freq = (decimal)642.5;
                udtChannel[39].Ch = "G4,C3";
                udtChannel[39].Freq = (decimal)644.2;
                udtChannel[40].Ch = "G4,C4";
                udtChannel[40].Freq = (decimal)645.6;
                udtChannel[41].Ch = "G4,C5";
                udtChannel[41].Freq = (decimal)646.7;
                udtChannel[42].Ch = "G4,C6";
                udtChannel[42].Freq = (decimal)648.25;
                udtChannel[43].Ch = "G4,C7";
                udtChannel[43].Freq = (decimal)649.5;
                udtChannel[44].Ch = "G4,C8";
                udtChannel[44].Freq = (decimal)653.1;
                udtChannel[45].Ch = "G4,C9";
                udtChannel[45].Freq = (decimal)655.425;
                udtChannel[46].Ch = "G4,C10";
                udtChannel[46].Freq = (decimal)657.45;
                udtChannel[47].Ch = "G4,C11";
                udtChannel[47].Freq = (decimal)658.775;
                udtChannel[48].Ch = "G4,C12";
                udtChannel[48].Freq = (decimal)660.9;
                // Group 5 begins at index 49.
                udtChannel[49].Ch = "G5,C1";
                udtChannel[49].Freq = (decimal)639.1;
                udtChannel[50].Ch = "G5,C2";
                udtChannel[50].Freq = (decimal)641.225;
                udtChannel[51].Ch = "G5,C3";
                udtChannel[51].Freq = (decimal)642.55;
                udtChannel[52].Ch = "G5,C4";
                udtChannel[52].Freq = (decimal)644.575;
                udtChannel[53].Ch = "G5,C5";
                udtChannel[53].Freq = (decimal)646.9;
                udtChannel[54].Ch = "G5,C6";
                udtChannel[54].Freq = (decimal)650.5;
                udtChannel[55].Ch = "G5,C7";
                udtChannel[55].Freq = (decimal)651.75;
                udtChannel[56].Ch = "G5,C8";
                udtChannel[56].Freq = (decimal)653.3;
                udtChannel[57].Ch = "G5,C9";
                udtChannel[57].Freq = (decimal)654.4;
                udtChannel[58].Ch = "G5,C10";
                udtChannel[58].Freq = (decimal)655.8;
                udtChannel[59].Ch = "G5,C11";
                udtChannel[59].Freq = (decimal)657.5;
                udtChannel[60].Ch = "G5,C12";
                udtChannel[60].Freq = (decimal)660.225;
                // Group 6 begins at index 61 and runs to index 72, the last slot of the array.
                udtChannel[61].Ch = "G6,C1";
                udtChannel[61].Freq = (decimal)638.425;
                udtChannel[62].Ch = "G6,C2";
                udtChannel[62].Freq = (decimal)640.4;
                udtChannel[63].Ch = "G6,C3";
                udtChannel[63].Freq = (decimal)643.425;
                udtChannel[64].Ch = "G6,C4";
                udtChannel[64].Freq = (decimal)645.475;
                udtChannel[65].Ch = "G6,C5";
                udtChannel[65].Freq = (decimal)647.775;
                udtChannel[66].Ch = "G6,C6";
                udtChannel[66].Freq = (decimal)651.675;
                udtChannel[67].Ch = "G6,C7";
                udtChannel[67].Freq = (decimal)653.8;
                udtChannel[68].Ch = "G6,C8";
                udtChannel[68].Freq = (decimal)656.25;
                udtChannel[69].Ch = "G6,C9";
                udtChannel[69].Freq = (decimal)657.55;
                udtChannel[70].Ch = "G6,C10";
                udtChannel[70].Freq = (decimal)659.2;
                udtChannel[71].Ch = "G6,C11";
                udtChannel[71].Freq = (decimal)660.325;
                udtChannel[72].Ch = "G6,C12";
                // This entry equals UpperRangeLimit exactly, so lowering that limit would exclude
                // it.
                udtChannel[72].Freq = (decimal)661.8;
            }
            // LoadPresets receives the whole array, including the unassigned slot 0. What it keeps
            // from the array is decided inside clsSystem.
            sys.LoadPresets(udtChannel);
			// add receives the variable by ref, so it is able to read or replace the caller's
			// reference. The call comes after LoadPresets, so the object is registered with its
			// presets already in place.
			Program.PresetModels.add(ref sys);
            // Clearing the local leaves this method holding no reference after the hand-off.
            // Whatever add stored keeps the object alive.
            sys = null;
        }
        /// <summary>
        /// Builds the H5 preset model the same way as the L4 method. Every number in it is the L4
        /// value shifted down by 120, and all labels and indices are the same.
        /// </summary>
        private static void Shure_SLX_H5_Groups()
        {
            clsSystem sys = new clsSystem();
            // These are the L4 limits minus 120 (638.2 to 518.2, 661.8 to 541.8). As with L4, they
            // coincide with G3,C1 and G6,C12.
            sys.LowerRangeLimit = (decimal)518.2;
            sys.UpperRangeLimit = (decimal)541.8;
            sys.Make = "Shure";
            sys.Model = "SLX";
            // Range is the only text field that differs from the L4 model.
            sys.Range = "H5 Groups";
            // This constant Guid differs from the L4 one, and it stays the same from run to run.
            sys.ModelID = new Guid("{C0A27CD0-6F7D-4b9b-BE45-406A8E72021D}");
            sys.IsPrebuilt = true;
            sys.IsBasicEdition = true;
            // Same 73-slot layout as L4: indices 1 to 72 are used and slot 0 is left at its
            // default.
            udtPresets[] udtChannel = new udtPresets[73];
            {
                // Uses the same index formula, (group - 1) * 12 + channel. Each frequency is its
                // L4 counterpart minus 120, for example 638.4 becomes 518.4. Editing one table
                // without shifting the other by the same amount breaks that correspondence.
                udtChannel[1].Ch = "G1,C1";
                udtChannel[1].Freq = (decimal)518.4;
                udtChannel[2].Ch = "G1,C2";
                udtChannel[2].Freq = (decimal)521.5;
                udtChannel[3].Ch = "G1,C3";
                udtChannel[3].Freq = (decimal)523.575;
                udtChannel[4].Ch = "G1,C4";
                udtChannel[4].Freq = (decimal)525.05;
                udtChannel[5].Ch = "G1,C5";
                udtChannel[5].Freq = (decimal)527.425;
                udtChannel[6].Ch = "G1,C6";
                udtChannel[6].Freq = (decimal)529.2;
                udtChannel[7].Ch = "G1,C7";
                udtChannel[7].Freq = (decimal)532.45;
                udtChannel[8].Ch = "G1,C8";
                udtChannel[8].Freq = (decimal)533.65;
                udtChannel[9].Ch = "G1,C9";
                udtChannel[9].Freq = (decimal)535.275;
                udtChannel[10].Ch = "G1,C10";
                udtChannel[10].Freq = (decimal)537.775;
                udtChannel[11].Ch = "G1,C11";
                udtChannel[11].Freq = (decimal)539.5;
                udtChannel[12].Ch = "G1,C12";
                udtChannel[12].Freq = (decimal)540.75;
                udtChannel[13].Ch = "G2,C1";
                udtChannel[13].Freq = (decimal)519.25;
                udtChannel[14].Ch = "G2,C2";
                udtChannel[14].Freq = (decimal)520.5;
                udtChannel[15].Ch = "G2,C3";
                udtChannel[15].Freq = (decimal)522.225;
                udtChannel[16].Ch = "G2,C4";
                udtChannel[16].Freq = (decimal)524.725;
                udtChannel[17].Ch = "G2,C5";
                udtChannel[17].Freq = (decimal)526.35;
                udtChannel[18].Ch = "G2,C6";
                udtChannel[18].Freq = (decimal)527.55;
                udtChannel[19].Ch = "G2,C7";
                udtChannel[19].Freq = (decimal)530.8;
                udtChannel[20].Ch = "G2,C8";
                udtChannel[20].Freq = (decimal)532.575;
                udtChannel[21].Ch = "G2,C9";
                udtChannel[21].Freq = (decimal)534.95;
                udtChannel[22].Ch = "G2,C10";
                udtChannel[22].Freq = (decimal)536.425;
                udtChannel[23].Ch = "G2,C11";
                udtChannel[23].Freq = (decimal)538.5;
                udtChannel[24].Ch = "G2,C12";
                udtChannel[24].Freq = (decimal)541.6;
                udtChannel[25].Ch = "G3,C1";
                // Lowest preset of this model, equal to LowerRangeLimit.
                udtChannel[25].Freq = (decimal)518.2;
                udtChannel[26].Ch = "G3,C2";
                udtChannel[26].Freq = (decimal)519.675;
                udtChannel[27].Ch = "G3,C3";
                udtChannel[27].Freq = (decimal)520.8;
                udtChannel[28].Ch = "G3,C4";
                udtChannel[28].Freq = (decimal)522.45;
                udtChannel[29].Ch = "G3,C5";
                udtChannel[29].Freq = (decimal)523.75;
                udtChannel[30].Ch = "G3,C6";
                udtChannel[30].Freq = (decimal)526.2;
                udtChannel[31].Ch = "G3,C7";
                udtChannel[31].Freq = (decimal)528.325;
                udtChannel[32].Ch = "G3,C8";
                udtChannel[32].Freq = (decimal)532.225;
                udtChannel[33].Ch = "G3,C9";
                udtChannel[33].Freq = (decimal)534.525;
                udtChannel[34].Ch = "G3,C10";
                udtChannel[34].Freq = (decimal)536.575;
                udtChannel[35].Ch = "G3,C11";
                udtChannel[35].Freq = (decimal)539.6;
                udtChannel[36].Ch = "G3,C12";
                udtChannel[36].Freq = (decimal)541.575;
                udtChannel[37].Ch = "G4,C1";
                udtChannel[37].Freq = (decimal)519.775;
                udtChannel[38].Ch = "G4,C2";
                udtChannel[38].Freq = (decimal)522.5;
                udtChannel[39].Ch = "G4,C3";
                udtChannel[39].Freq = (decimal)524.2;
                udtChannel[40].Ch = "G4,C4";
                udtChannel[40].Freq = (decimal)525.6;
                udtChannel[41].Ch = "G4,C5";
                udtChannel[41].Freq = (decimal)526.7;
                udtChannel[42].Ch = "G4,C6";
                udtChannel[42].Freq = (decimal)528.25;
                udtChannel[43].Ch = "G4,C7";
                udtChannel[43].Freq = (decimal)529.5;
                udtChannel[44].Ch = "G4,C8";
                udtChannel[44].Freq = (decimal)533.1;
                udtChannel[45].Ch = "G4,C9";
                udtChannel[45].Freq = (decimal)535.425;
                udtChannel[46].Ch = "G4,C10";
                udtChannel[46].Freq = (decimal)537.45;
                udtChannel[47].Ch = "G4,C11";
                udtChannel[47].Freq = (decimal)538.775;
                udtChannel[48].Ch = "G4,C12";
                udtChannel[48].Freq = (decimal)540.9;
                udtChannel[49].Ch = "G5,C1";
                // Group 5 again begins at index 49. Its values match L4 group 5 less 120, for
                // example 639.1 becomes 519.1.
                udtChannel[49].Freq = (decimal)519.1;
                udtChannel[50].Ch = "G5,C2";
                udtChannel[50].Freq = (decimal)521.225;
                udtChannel[51].Ch = "G5,C3";
                udtChannel[51].Freq = (decimal)522.55;
                udtChannel[52].Ch = "G5,C4";
                udtChannel[52].Freq = (decimal)524.575;
                udtChannel[53].Ch = "G5,C5";
                udtChannel[53].Freq = (decimal)526.9;
                udtChannel[54].Ch = "G5,C6";
                udtChannel[54].Freq = (decimal)530.5;
                udtChannel[55].Ch = "G5,C7";
                udtChannel[55].Freq = (decimal)531.75;
                udtChannel[56].Ch = "G5,C8";
                udtChannel[56].Freq = (decimal)533.3;
                udtChannel[57].Ch = "G5,C9";
                udtChannel[57].Freq = (decimal)534.4;
                udtChannel[58].Ch = "G5,C10";
                udtChannel[58].Freq = (decimal)535.8;
                udtChannel[59].Ch = "G5,C11";
                udtChannel[59].Freq = (decimal)537.5;
                udtChannel[60].Ch = "G5,C12";
                udtChannel[60].Freq = (decimal)540.225;
                udtChannel[61].Ch = "G6,C1";
                udtChannel[61].Freq = (decimal)518.425;
                udtChannel[62].Ch = "G6,C2";
                udtChannel[62].Freq = (decimal)520.4;
                udtChannel[63].Ch = "G6,C3";
                udtChannel[63].Freq = (decimal)523.425;
                udtChannel[64].Ch = "G6,C4";
                udtChannel[64].Freq = (decimal)525.475;
                udtChannel[65].Ch = "G6,C5";
                udtChannel[65].Freq = (decimal)527.775;
                udtChannel[66].Ch = "G6,C6";
                udtChannel[66].Freq = (decimal)531.675;
                udtChannel[67].Ch = "G6,C7";
                udtChannel[67].Freq = (decimal)533.8;
                udtChannel[68].Ch = "G6,C8";
                udtChannel[68].Freq = (decimal)536.25;
                udtChannel[69].Ch = "G6,C9";
                udtChannel[69].Freq = (decimal)537.55;
                udtChannel[70].Ch = "G6,C10";
                udtChannel[70].Freq = (decimal)539.2;
                udtChannel[71].Ch = "G6,C11";
                udtChannel[71].Freq = (decimal)540.325;
                udtChannel[72].Ch = "G6,C12";
                // Highest preset of this model, equal to UpperRangeLimit (661.8 - 120 = 541.8).
                udtChannel[72].Freq = (decimal)541.8;
            }
            // Loads the presets before the object is registered, in the same order as the L4
            // method.
            sys.LoadPresets(udtChannel);
			// Passed by ref, as in the L4 method, so add may read or replace this variable.
			Program.PresetModels.add(ref sys);
            // Drops the local reference once the collection has been handed the object.
            sys = null;
        }

    }
}
