/*
 * Builds five prebuilt preset catalogues and registers each with Program.PresetModels. Each
 * builder fills a clsSystem with range limits, Make/Model/Range text and a fixed ModelID. It then
 * writes a udtPresets array, hands the array to LoadPresets, and passes the system by ref to
 * Program.PresetModels.add. The group builder writes each channel label and frequency by hand. The
 * other four compute frequencies on a uniform 0.025 grid from LowerRangeLimit, naming the first
 * 1000 channels E000–E999 and the rest F000 onward. In every builder, writing starts at index 1,
 * so array element 0 is never assigned and keeps its default field values.
 */
using System;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        //  Presets

        //      Shure ULX G3 Groups - Nominal Tuning - 219 presets
        private static void Shure_ULX_G3_Groups()
        {
            /* initialise variables */

            clsSystem sys = new clsSystem();
            // 219 slots, but the entries below fill indices 1 through 218 only. Slot 0 stays at
            // default values, and the last written index is one below the length. Adding an entry
            // means raising this length by one, or the extra write throws
            // IndexOutOfRangeException.
            udtPresets[] p = new udtPresets[219];
            // i is the write cursor: the first entry sets it to 1, and every later block bumps it
            // before writing both fields of p[i]. An entry can therefore be inserted or removed
            // anywhere without renumbering the others.
            int i;

            /* initialise system and presets */

            sys.LowerRangeLimit = 470.15M;
            // Together with the lower limit above, these bound exactly the lowest (470.15, first
            // entry) and highest (505.875, last entry) preset frequencies in the list. Changing
            // the first or last entry needs the matching limit changed if the range is to keep
            // spanning the list.
            sys.UpperRangeLimit = 505.875M;
            // All five builders share the same Make and Model text; only Range tells them apart,
            // e.g. "G3 Groups" here versus the generated "G3 All" grid further down.
            sys.Make = "Shure";
            sys.Model = "ULX";
            sys.Range = "G3 Groups";
            // A fixed literal, so the model carries the same ID on every run. Each of the five
            // builders uses a different GUID.
            sys.ModelID = new Guid("{4D38EC7B-D701-4d2d-B658-6A42DC87FCF3}");
            // Every builder in this class sets IsPrebuilt to true.
            sys.IsPrebuilt = true;
            // Only this builder sets IsBasicEdition; the other four leave it at clsSystem's
            // default. This builder also never sets FreqStep, because its frequencies are listed
            // one by one rather than computed from a step. The spacing varies, e.g. 470.15 to
            // 470.175 is 0.025 but 470.175 to 470.275 is 0.1.
            sys.IsBasicEdition = true;

            // Entries are written in rising frequency order, with some frequencies appearing
            // twice.
            i = 1;
            // Labels take the form "G<group>, C<channel>", with groups G1 to G10 interleaved by
            // frequency. Within a group, the channel number rises with frequency, e.g. G7 runs
            // from C1 at 470.175 up to C24 at 505.475.
            p[i].Ch = "G4, C1";
            // Equals LowerRangeLimit set above.
            p[i].Freq = 470.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C1";
            p[i].Freq = 470.175M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C1";
            p[i].Freq = 470.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C1";
            p[i].Freq = 470.325M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C1";
            p[i].Freq = 470.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C1";
            p[i].Freq = 470.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C1";
            p[i].Freq = 470.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C1";
            p[i].Freq = 470.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C2";
            p[i].Freq = 470.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C2";
            p[i].Freq = 470.8M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C2";
            p[i].Freq = 470.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C2";
            p[i].Freq = 471.025M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C2";
            p[i].Freq = 471.075M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C2";
            p[i].Freq = 471.425M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C3";
            p[i].Freq = 471.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C3";
            p[i].Freq = 471.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C3";
            p[i].Freq = 471.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C2";
            p[i].Freq = 471.8M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C3";
            p[i].Freq = 471.875M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C4";
            p[i].Freq = 471.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C2";
            p[i].Freq = 472.2M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C3";
            p[i].Freq = 472.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C3";
            p[i].Freq = 472.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C3";
            p[i].Freq = 472.85M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C4";
            p[i].Freq = 473.05M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C3";
            p[i].Freq = 473.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C4";
            p[i].Freq = 473.725M;
            //------------------------
            i = i + 1;
            // Same frequency, 473.725, as G7, C4 just above. Shared frequencies are kept as
            // separate entries with one label each, so Freq values in this list are not unique.
            p[i].Ch = "G9, C4";
            p[i].Freq = 473.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C4";
            p[i].Freq = 473.775M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C4";
            p[i].Freq = 473.85M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C5";
            p[i].Freq = 473.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C4";
            p[i].Freq = 474M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C5";
            p[i].Freq = 474.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C4";
            p[i].Freq = 474.225M;
            //------------------------
            i = i + 1;
            // Also 474.225, shared with G5, C4 in the previous entry.
            p[i].Ch = "G7, C5";
            p[i].Freq = 474.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C5";
            p[i].Freq = 474.325M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C6";
            p[i].Freq = 474.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C7";
            p[i].Freq = 475.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C5";
            p[i].Freq = 475.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C5";
            p[i].Freq = 475.35M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C5";
            p[i].Freq = 475.5M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C8";
            p[i].Freq = 475.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C6";
            p[i].Freq = 475.7M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C5";
            p[i].Freq = 475.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C1";
            p[i].Freq = 476.275M;
            //------------------------
            i = i + 1;
            // Also 476.275, shared with G2, C1 in the previous entry.
            p[i].Ch = "G9, C6";
            p[i].Freq = 476.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C6";
            p[i].Freq = 476.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C6";
            p[i].Freq = 476.55M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C7";
            p[i].Freq = 476.625M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C2";
            p[i].Freq = 476.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C6";
            p[i].Freq = 476.8M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C3";
            p[i].Freq = 477.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C6";
            p[i].Freq = 477.8M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C7";
            p[i].Freq = 477.875M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C4";
            p[i].Freq = 477.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C8";
            p[i].Freq = 478.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C6";
            p[i].Freq = 478.675M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C8";
            p[i].Freq = 478.7M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C7";
            p[i].Freq = 479.125M;
            //------------------------
            i = i + 1;
            // These two group/channel pairs share 479.25 but are merged into one entry, with the
            // labels joined by " & ". The other shared frequencies appear as separate entries
            // instead. Code reading Ch cannot assume it holds a single "Gn, Cm" pair.
            p[i].Ch = "G7, C7 & G8, C7";
            p[i].Freq = 479.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C7";
            p[i].Freq = 479.35M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C7";
            p[i].Freq = 479.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C9";
            p[i].Freq = 479.5M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C5";
            p[i].Freq = 479.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C10";
            p[i].Freq = 479.975M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C8";
            p[i].Freq = 480M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C9";
            p[i].Freq = 480.05M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C6";
            p[i].Freq = 480.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C8";
            p[i].Freq = 480.55M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C10";
            p[i].Freq = 481M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C7";
            p[i].Freq = 481.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C8";
            p[i].Freq = 481.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C11";
            p[i].Freq = 481.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C8";
            p[i].Freq = 481.525M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C8";
            p[i].Freq = 481.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C8";
            p[i].Freq = 481.675M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C9";
            p[i].Freq = 482.025M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C1";
            p[i].Freq = 482.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C11";
            p[i].Freq = 482.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C10";
            p[i].Freq = 482.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C2";
            p[i].Freq = 482.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C9";
            p[i].Freq = 482.775M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C9";
            p[i].Freq = 483.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C9";
            p[i].Freq = 483.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C3";
            p[i].Freq = 483.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C9";
            p[i].Freq = 483.525M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C10";
            p[i].Freq = 483.8M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C4";
            p[i].Freq = 483.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C10";
            p[i].Freq = 484.025M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C10";
            p[i].Freq = 484.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C11";
            p[i].Freq = 484.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C10";
            p[i].Freq = 484.3M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C11";
            p[i].Freq = 484.325M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C12";
            p[i].Freq = 485M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C12";
            p[i].Freq = 485.3M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C11";
            p[i].Freq = 485.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C11";
            p[i].Freq = 485.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C5";
            p[i].Freq = 485.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C12";
            p[i].Freq = 485.975M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C12";
            p[i].Freq = 486.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C13";
            p[i].Freq = 486.175M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C12";
            p[i].Freq = 486.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C6";
            p[i].Freq = 486.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C11";
            p[i].Freq = 486.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C13";
            p[i].Freq = 486.875M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C13";
            p[i].Freq = 487M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C13";
            p[i].Freq = 487.15M;
            //------------------------
            i = i + 1;
            // Also 487.15, shared with G10, C13 in the previous entry.
            p[i].Ch = "G3, C7";
            p[i].Freq = 487.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C8";
            p[i].Freq = 487.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C9";
            p[i].Freq = 488.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C10";
            p[i].Freq = 488.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C12";
            p[i].Freq = 489.125M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C11";
            p[i].Freq = 489.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C14";
            p[i].Freq = 489.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C14";
            p[i].Freq = 489.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C14";
            p[i].Freq = 489.75M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C12";
            p[i].Freq = 489.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C15";
            p[i].Freq = 489.975M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C15";
            p[i].Freq = 490.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C15";
            p[i].Freq = 490.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C13";
            p[i].Freq = 490.3M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C12";
            p[i].Freq = 490.525M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C16";
            p[i].Freq = 490.775M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C14";
            p[i].Freq = 490.875M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C16";
            p[i].Freq = 490.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C16";
            p[i].Freq = 491.05M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C13";
            p[i].Freq = 491.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C13";
            p[i].Freq = 491.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C14";
            p[i].Freq = 492.35M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C14";
            p[i].Freq = 492.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C14";
            p[i].Freq = 492.5M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C13";
            p[i].Freq = 492.675M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C15";
            p[i].Freq = 492.85M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G1, C15";
            p[i].Freq = 493.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C17";
            p[i].Freq = 493.35M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C14";
            p[i].Freq = 493.4M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C17";
            p[i].Freq = 493.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C16";
            p[i].Freq = 493.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C17";
            p[i].Freq = 493.625M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C15";
            p[i].Freq = 493.65M;
            //------------------------
            i = i + 1;
            // Also 493.65, shared with G4, C15 in the previous entry.
            p[i].Ch = "G1, C16";
            p[i].Freq = 493.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C9";
            p[i].Freq = 494.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C15";
            p[i].Freq = 494.5M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C16";
            p[i].Freq = 494.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C10";
            p[i].Freq = 494.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C18";
            p[i].Freq = 495.175M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C16";
            p[i].Freq = 495.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C18";
            p[i].Freq = 495.3M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C11";
            p[i].Freq = 495.45M;
            //------------------------
            i = i + 1;
            // Also 495.45, shared with G2, C11 in the previous entry.
            p[i].Ch = "G10, C18";
            p[i].Freq = 495.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C15";
            p[i].Freq = 495.525M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C12";
            p[i].Freq = 495.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C17";
            p[i].Freq = 495.95M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C16";
            p[i].Freq = 496.025M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C17";
            p[i].Freq = 496.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C17";
            p[i].Freq = 496.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C18";
            p[i].Freq = 497.125M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C17";
            p[i].Freq = 497.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C18";
            p[i].Freq = 497.2M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C18";
            p[i].Freq = 497.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C18";
            p[i].Freq = 497.775M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C13";
            p[i].Freq = 497.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C19";
            p[i].Freq = 497.95M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C19";
            p[i].Freq = 498.075M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C19";
            p[i].Freq = 498.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C14";
            p[i].Freq = 498.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C20";
            p[i].Freq = 498.825M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C19";
            p[i].Freq = 498.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C20";
            p[i].Freq = 498.95M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C19";
            p[i].Freq = 499.075M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C20";
            p[i].Freq = 499.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C15";
            p[i].Freq = 499.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C19";
            p[i].Freq = 499.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C21";
            p[i].Freq = 499.3M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C19";
            p[i].Freq = 499.35M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C21";
            p[i].Freq = 499.425M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C21";
            p[i].Freq = 499.575M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G2, C16";
            p[i].Freq = 499.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C20";
            p[i].Freq = 500.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C9";
            p[i].Freq = 500.275M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C20";
            p[i].Freq = 500.675M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C10";
            p[i].Freq = 500.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C20";
            p[i].Freq = 501.2M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C11";
            p[i].Freq = 501.45M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C21";
            p[i].Freq = 501.575M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C21";
            p[i].Freq = 501.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C12";
            p[i].Freq = 501.925M;
            //------------------------
            i = i + 1;
            // Also 501.925, shared with G3, C12 in the previous entry.
            p[i].Ch = "G9, C22";
            p[i].Freq = 501.925M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C22";
            p[i].Freq = 502.05M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C20";
            p[i].Freq = 502.125M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C22";
            p[i].Freq = 502.2M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C21";
            p[i].Freq = 502.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C22";
            p[i].Freq = 502.575M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C21";
            p[i].Freq = 502.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C23";
            p[i].Freq = 503.2M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C23";
            p[i].Freq = 503.325M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C23";
            p[i].Freq = 503.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C22";
            p[i].Freq = 503.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C22";
            p[i].Freq = 503.675M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C22";
            p[i].Freq = 503.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C13";
            p[i].Freq = 503.9M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C24";
            p[i].Freq = 503.975M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C24";
            p[i].Freq = 504.1M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C23";
            p[i].Freq = 504.225M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C24";
            p[i].Freq = 504.25M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C14";
            p[i].Freq = 504.375M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C23";
            p[i].Freq = 504.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G7, C23";
            p[i].Freq = 504.875M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C23";
            p[i].Freq = 504.975M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C15";
            p[i].Freq = 505.15M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G5, C24";
            p[i].Freq = 505.325M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G4, C24";
            p[i].Freq = 505.475M;
            //------------------------
            i = i + 1;
            // Also 505.475, shared with G4, C24 in the previous entry.
            p[i].Ch = "G7, C24";
            p[i].Freq = 505.475M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G6, C24";
            p[i].Freq = 505.55M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G9, C25";
            p[i].Freq = 505.6M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G3, C16";
            p[i].Freq = 505.65M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G8, C25";
            p[i].Freq = 505.725M;
            //------------------------
            i = i + 1;
            p[i].Ch = "G10, C25";
            // Last entry, written at index 218. It equals UpperRangeLimit.
            p[i].Freq = 505.875M;

            // The array is handed over only after every property is set and every entry written,
            // including the unassigned slot 0. This method does not touch p again.
            sys.LoadPresets(p);
            // Because sys is passed by ref, add may replace the local reference.
            Program.PresetModels.add(ref sys);
            // Setting the local to null changes only this variable, not any reference add may have
            // kept.
            sys = null;
        }

        //      Shure ULX J1 - All - 1440 presets
        private static void Shure_ULX_J1_All()
        {
            /* initialise variables */
            int c;
            // i continues the array index from where the E loop stops.
            int i;

            /* initialise system and presets */

            clsSystem sys = new clsSystem();
            // 554.025 is the E000 frequency. 589.975 is the F438 frequency at index 1439: 554.025
            // + 1438 × 0.025.
            sys.LowerRangeLimit = 554.025M;
            sys.UpperRangeLimit = 589.975M;
            sys.Make = "Shure";
            sys.Model = "ULX";
            sys.Range = "J1 All";
            // Both loops in this builder use the literal 0.025M, not sys.FreqStep. Changing
            // FreqStep here would leave the generated frequencies unchanged, unlike the M1, M2 and
            // G3 All builders, which read sys.FreqStep.
            sys.FreqStep = 0.025M;
            sys.ModelID = new Guid("{1BB44181-8573-4F5D-A32A-9700275EF258}");
            sys.IsPrebuilt = true;
            // 1440 slots: 1000 E channels at indices 1–1000 and 439 F channels at 1001–1439. Slot
            // 0 is left unassigned.
            udtPresets[] p = new udtPresets[1440];

            // c is both the array index and a 1-based counter. The label is c − 1 padded to three
            // digits, so c=1 gives "E000" and c=1000 gives "E999".
            for (c = 1; c <= 1000; c++)
            {
                p[c].Ch = string.Format("E{0}", (c - 1).ToString("000"));
                // Frequency is the lower limit plus c − 1 steps: c=1 gives 554.025, and c=1000
                // gives 554.025 + 24.975 = 579.000. Decimal arithmetic keeps each 0.025 step
                // exact.
                p[c].Freq = sys.LowerRangeLimit + ((decimal)c - 1M) * 0.025M;
            }

            // When the loop exits, c holds 1001, the value that failed the test. That makes i =
            // 1000, the last index written.
            i = c - 1;

            // c restarts at 0 and only names the F channel (F000–F438, 439 of them). i carries the
            // array index and the grid position.
            for (c = 0; c <= 438; c++)
            {
                // Incrementing before writing makes the first F entry land at 1001 rather than
                // overwriting E999 at 1000.
                i++;
                p[i].Ch = string.Format("F{0}", c.ToString("000"));
                // Uses i, not c, so the grid runs on without a gap: i=1001 gives 554.025 + 1000 ×
                // 0.025 = 579.025, one step above E999. i=1439 gives 589.975, the upper limit.
                p[i].Freq = sys.LowerRangeLimit + ((decimal)i - 1) * 0.025M;
            }

            sys.LoadPresets(p);
            Program.PresetModels.add(ref sys);
            sys = null;
        }

        //      Shure ULX M1 - All - 1440 presets
        private static void Shure_ULX_M1_All()
        {

            // c drives both loops; i carries the array index into the F loop.
            int c;
            int i;

            /* initialise system and presets */

            clsSystem sys = new clsSystem();
            // 662.025 is the E000 frequency. 697.975 is F438 at index 1439: 662.025 + 1438 ×
            // 0.025.
            sys.LowerRangeLimit = 662.025M;
            sys.UpperRangeLimit = 697.975M;
            sys.Make = "Shure";
            sys.Model = "ULX";
            sys.Range = "M1 All";
            // Must be set before the loops, because their frequency formulas read sys.FreqStep.
            sys.FreqStep = 0.025M;
            sys.ModelID = new Guid("{7C4F7EC9-33C4-4f6a-9589-35BE0F190230}");
            sys.IsPrebuilt = true;
            // 1440 slots, filled at indices 1–1439; slot 0 is unassigned.
            udtPresets[] p = new udtPresets[1440];

            for (c = 1; c <= 1000; c++)
            {
                // c=1 gives "E000" and c=1000 gives "E999", the same labelling as the other
                // generated builders.
                p[c].Ch = string.Format("E{0}", (c - 1).ToString("000"));
                // c=1 gives 662.025; c=1000 gives 662.025 + 999 × 0.025 = 687.000.
                p[c].Freq = sys.LowerRangeLimit + ((decimal)c - 1M) * sys.FreqStep;
            }

            // c is 1001 after the loop exits, so i becomes 1000.
            i = c - 1;

            // 439 F channels, F000–F438.
            for (c = 0; c <= 438; c++)
            {
                // Pre-increment puts F000 at index 1001.
                i++;
                p[i].Ch = string.Format("F{0}", c.ToString("000"));
                // i=1001 gives 687.025, one step above E999, and i=1439 gives the upper limit of
                // 697.975.
                p[i].Freq = sys.LowerRangeLimit + ((decimal)i - 1) * sys.FreqStep;
            }

            // All 1439 computed entries are in place before the array is passed on.
            sys.LoadPresets(p);
            Program.PresetModels.add(ref sys);
            // Drops only this method's local reference.
            sys = null;
        }

        //      Shure ULX M2 - All - 1442 presets
        private static void Shure_ULX_M2_All()
        {
            // Same roles as in the other generated builders: c names channels, i continues the
            // index.
            int c;
            int i;

            /* initialise system and presets */

            clsSystem sys = new clsSystem();
            // 662.0 is the E000 frequency, 0.025 below where the M1 grid starts. 698 is F440 at
            // index 1441: 662 + 1440 × 0.025.
            sys.LowerRangeLimit = 662.0M;
            sys.UpperRangeLimit = 698M;
            sys.Make = "Shure";
            sys.Model = "ULX";
            sys.Range = "M2 All";
            // The loops below read this step.
            sys.FreqStep = 0.025M;
            sys.ModelID = new Guid("{5865D23F-8A07-4DF5-85E6-6789F4B6E5DF}");
            sys.IsPrebuilt = true;

            // 1442 slots: 1000 E and 441 F entries fill indices 1–1441.
            udtPresets[] p = new udtPresets[1442];

            for (c = 1; c <= 1000; c++)
            {
                // E000 to E999, as in the other generated builders.
                p[c].Ch = string.Format("E{0}", (c - 1).ToString("000"));
                // c=1000 gives 662.0 + 24.975 = 686.975.
                p[c].Freq = sys.LowerRangeLimit + ((decimal)c - 1M) * sys.FreqStep;
            }

            // i = 1000 after the E loop, since c exits at 1001.
            i = c - 1;

            // Runs to 440, two F channels more than J1 and M1. The highest index written is 1001 +
            // this bound, so the bound and the array length have to change together.
            for (c = 0; c <= 440; c++)
            {
                // First F write lands at 1001.
                i++;
                p[i].Ch = string.Format("F{0}", c.ToString("000"));
                // i=1001 gives 662.0 + 25 = 687.000, one step above E999.
                p[i].Freq = sys.LowerRangeLimit + ((decimal)i - 1) * sys.FreqStep;
            }

            // Passes the completed array of 1441 entries plus the unassigned slot 0.
            sys.LoadPresets(p);
            Program.PresetModels.add(ref sys);
            // Drops only this method's local reference.
            sys = null;
        }

        //      Shure ULX G3 - All - 1432 presets
        private static void Shure_ULX_G3_All()
        {
            // c names channels; i carries the index into the F loop.
            int c;
            int i;

            /* initialise system and presets */

            clsSystem sys = new clsSystem();
            // 470.125 sits one step below the 470.15 lower limit of the group list, and the upper
            // limit matches that list's 505.875. F430 at index 1431 reaches it: 470.125 + 1430 ×
            // 0.025 = 505.875.
            sys.LowerRangeLimit = 470.125M;
            sys.UpperRangeLimit = 505.875M;
            sys.Make = "Shure";
            sys.Model = "ULX";
            sys.Range = "G3 All";
            // The loops below read this step.
            sys.FreqStep = 0.025M;
            sys.ModelID = new Guid("{1BB7E91E-ED3F-4D31-B8D2-CEE69DE570A4}");
            sys.IsPrebuilt = true;

            // 1432 slots: 1000 E and 431 F entries fill indices 1–1431.
            udtPresets[] p = new udtPresets[1432];

            for (c = 1; c <= 1000; c++)
            {
                // E000 to E999, as in the other generated builders.
                p[c].Ch = string.Format("E{0}", (c - 1).ToString("000"));
                // c=1 gives 470.125; c=1000 gives 470.125 + 24.975 = 495.100.
                p[c].Freq = sys.LowerRangeLimit + ((decimal)c - 1M) * sys.FreqStep;
            }

            // i = 1000 after the E loop, since c exits at 1001.
            i = c - 1;

            // 431 F channels, F000–F430, eight fewer than J1 and M1.
            for (c = 0; c <= 430; c++)
            {
                // Pre-increment keeps F000 at 1001, clear of E999.
                i++;
                p[i].Ch = string.Format("F{0}", c.ToString("000"));
                // i=1001 gives 495.125, continuing the grid, and i=1431 gives the upper limit of
                // 505.875.
                p[i].Freq = sys.LowerRangeLimit + ((decimal)i - 1) * sys.FreqStep;
            }

            // The array goes over only once all 1431 entries are computed.
            sys.LoadPresets(p);
            // As in the other builders, add receives sys by ref.
            Program.PresetModels.add(ref sys);
            // Drops only this method's local reference.
            sys = null;
        }
    }
}
