/*
 * Builds the Lectrosonics preset models and adds each one to the shared Program.PresetModels
 * collection. Create_Lectrosonics_Models is the entry point. It calls builders with fixed D4
 * channel tables, two generators that compute a hex group/channel preset table from a start
 * frequency, an end frequency and a step, and Create_Linear_Model for models given only as limits
 * and a step. Each builder fills a clsSystem, passes a udtPresets array with slot 0 left at its
 * default to LoadPresets, and then adds the system to Program.PresetModels by reference.
 */
using System;
using System.Drawing;
using System.Linq;

namespace DRALAVIA {
	//Lectrosonics Models
    public partial class clsPresetModels {

        /// <summary>
        /// Registers every Lectrosonics model in call order. Frequencies are in MHz, so a step of
        /// 0.1 is 100 KHz and 0.025 is 25 KHz.
        /// </summary>
        private static void Create_Lectrosonics_Models() {

            #region "185"

            Lectrosonics_185();
            Lectrosonics_D4_Quad();
            Lectrosonics_D4_Dual();

            #endregion "D4"

            #region "M2/M4/M5 HO-X/MK-X/AA/TOM"

            // Uses the 175 KHz generator. The range 174.1 to 215.75 is 41.65 / 0.175 = 238 steps,
            // which gives 239 presets, the last labelled E/E.
            Lectrosonics_blk_vhf(FreqStart: 174.1M, FreqEnd: 215.75M, Block: "VHF IFB", ModelID: "{B438D00E-D330-4ECB-9D73-A1FE30FA20A5}");

            // Each end frequency must land exactly on the 0.1 grid counted from the start, or the
            // generator never finds its stop point. Block 470 spans 25.5 / 0.1 = 255 steps, so its
            // 256 presets fill 0/0 to F/F. That is the most the generator can hold. Only Blocks 20
            // to 29 pass a Color; the rest get default(Color), which is Color.Empty.
            Lectrosonics_blk_X(FreqStart: 470.1M, FreqEnd: 495.6M, Block: "Block 470", ModelID: "{7e7cda44-8f95-4c1a-aedc-b1f804df3a5d}");
            Lectrosonics_blk_X(FreqStart: 486.4M, FreqEnd: 511.9M, Block: "Block 19", ModelID: "{D8F8B638-E209-4025-A855-97B139A5F889}");
            Lectrosonics_blk_X(FreqStart: 512, FreqEnd: 537.5M, Block: "Block 20", ModelID: "{D205DD98-90C4-4b99-B0DD-703DD679F05C}", Color: Color.Black);
            Lectrosonics_blk_X(FreqStart: 537.6M, FreqEnd: 563.1M, Block: "Block 21", ModelID: "{92EE29DB-DD5D-4186-845F-1AFEC44FF6B6}", Color: Color.Brown);
            Lectrosonics_blk_X(FreqStart: 563.2M, FreqEnd: 588.7M, Block: "Block 22", ModelID: "{CB9030EC-74DD-452b-9E05-DAF78C560139}", Color: Color.Red);
            Lectrosonics_blk_X(FreqStart: 588.8M, FreqEnd: 607.9M, Block: "Block 23", ModelID: "{2E400C2D-4FE2-4f2e-9E0A-02A385744DD9}", Color: Color.Orange);
            Lectrosonics_blk_X(FreqStart: 614.4M, FreqEnd: 639.9M, Block: "Block 24", ModelID: "{7B9A0CE9-EB7C-4d81-A41C-7550537093EA}", Color: Color.Yellow);
            Lectrosonics_blk_X(FreqStart: 640, FreqEnd: 665.5M, Block: "Block 25", ModelID: "{9F0A938B-51D7-40cf-904F-7030C7DD790B}", Color: Color.Green);
            Lectrosonics_blk_X(FreqStart: 665.6M, FreqEnd: 691.1M, Block: "Block 26", ModelID: "{527D0862-E75A-4340-8009-76300010E6A9}", Color: Color.Blue);
            Lectrosonics_blk_X(FreqStart: 691.2M, FreqEnd: 716.7M, Block: "Block 27", ModelID: "{1DDA8FA7-26B2-439b-A88B-6E87524EFD38}", Color: Color.Violet);
            Lectrosonics_blk_X(FreqStart: 716.8M, FreqEnd: 742.3M, Block: "Block 28", ModelID: "{74D2BD06-ACB2-4ccf-AF9C-0558C20F35FD}", Color: Color.Gray);
            Lectrosonics_blk_X(FreqStart: 742.4M, FreqEnd: 767.9M, Block: "Block 29", ModelID: "{01229B6C-F68A-4fb5-B80F-9D8F24727343}", Color: Color.White);
            Lectrosonics_blk_X(FreqStart: 768, FreqEnd: 793.5M, Block: "Block 30", ModelID: "{DCF857CA-37CB-4d93-848D-D9FB46CEA27A}");
            Lectrosonics_blk_X(FreqStart: 819.2M, FreqEnd: 844.7M, Block: "Block 32", ModelID: "{6B2287E4-EDCC-4e7f-BA2F-BC5FB87E2EF2}");
            Lectrosonics_blk_X(FreqStart: 844.8M, FreqEnd: 862M, Block: "Block 33", ModelID: "{8AFE19E3-31A9-4aac-9ED4-65FDC2F67BF5}");
            Lectrosonics_Blk941();
            Lectrosonics_blk_X(FreqStart: 944.1M, FreqEnd: 951.9M, Block: "Block 944", ModelID: "{8E4AF585-B53F-4107-8AE1-373E7DFBF5F1}");
            // Block 606 lies in frequency between Block 23 and Block 24 but is registered after
            // Block 944.
            Lectrosonics_blk_X(FreqStart: 606M, FreqEnd: 631.5M, Block: "Block 606", ModelID: "{97C8EFCA-24FE-4B6F-A2E6-690B94CE56AF}");

            // The 25 KHz models are given directly as limits and a step. For most blocks the upper
            // limit sits 0.075 above the matching 100 KHz block's end, for example Block 19 ends
            // at 511.975 here against 511.9 there. That is the last 25 KHz step before the next
            // block's start.
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 470", LowerRangeLimit: 470.1M, UpperRangeLimit: 495.6M, FreqStep: new decimal(0.025), ModelID: "{13AAAC49-2800-4d2a-A323-B52B3BD85F05}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 19", LowerRangeLimit: 486.4M, UpperRangeLimit: 511.975M, FreqStep: new decimal(0.025), ModelID: "{2095BF9F-1865-4d17-9BFB-F73178E8FB8F}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 20", LowerRangeLimit: 512M, UpperRangeLimit: 537.575M, FreqStep: new decimal(0.025), ModelID: "{17F2308E-D0EC-4947-932C-6043BCA51E7F}", Color: Color.Black);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 21", LowerRangeLimit: 537.6M, UpperRangeLimit: 563.175M, FreqStep: new decimal(0.025), ModelID: "{4C28E105-790F-4187-803D-1E25EC297884}", Color: Color.Brown);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 22", LowerRangeLimit: 563.2M, UpperRangeLimit: 588.775M, FreqStep: new decimal(0.025), ModelID: "{5FBC7BB4-ED20-4759-A11F-75795D2D2ADB}", Color: Color.Red);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 23", LowerRangeLimit: 588.8M, UpperRangeLimit: 614.375M, FreqStep: new decimal(0.025), ModelID: "{B69D3DCF-8849-4b6b-AB7B-BCABB3D77A9B}", Color: Color.Orange);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 24", LowerRangeLimit: 614.4M, UpperRangeLimit: 639.975M, FreqStep: new decimal(0.025), ModelID: "{AA544247-919F-441b-A855-FE2B9C15A109}", Color: Color.Yellow);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 25", LowerRangeLimit: 640, UpperRangeLimit: 665.575M, FreqStep: new decimal(0.025), ModelID: "{4900C91F-8A7E-4940-9157-EE647EEFB375}", Color: Color.Green);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 26", LowerRangeLimit: 665.6M, UpperRangeLimit: 691.175M, FreqStep: new decimal(0.025), ModelID: "{6393FA35-B0D6-4758-96C2-8F701B22AF7D}", Color: Color.Blue);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 27", LowerRangeLimit: 691.2M, UpperRangeLimit: 716.775M, FreqStep: new decimal(0.025), ModelID: "{D99FD117-C78A-42d7-8C90-ADCE5DED47E1}", Color: Color.Violet);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 28", LowerRangeLimit: 716.8M, UpperRangeLimit: 742.375M, FreqStep: new decimal(0.025), ModelID: "{0D782A81-7F60-437a-892B-E4115D409D4C}", Color: Color.Gray);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 29", LowerRangeLimit: 742.4M, UpperRangeLimit: 767.975M, FreqStep: new decimal(0.025), ModelID: "{017A1CDB-E21F-4db2-B947-B875299BD121}", Color: Color.White);
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 30", LowerRangeLimit: 768M, UpperRangeLimit: 793.575M, FreqStep: new decimal(0.025), ModelID: "{95070B56-608A-4c6f-833D-BC6408742433}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 32", LowerRangeLimit: 819.2M, UpperRangeLimit: 844.775M, FreqStep: new decimal(0.025), ModelID: "{323B315A-51C4-4a68-B261-1393A73F8EE4}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 33", LowerRangeLimit: 844.8M, UpperRangeLimit: 862.075M, FreqStep: new decimal(0.025), ModelID: "{D16F41A7-4A79-4396-97ED-E17F66FA5C11}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "25 KHz", Range: "Block 944", LowerRangeLimit: 944.1M, UpperRangeLimit: 951.975M, FreqStep: new decimal(0.025), ModelID: "{7FD9ADDB-F932-496e-B443-F71C2A1908FA}");

            // Each 3 Block range spans three consecutive blocks. A1 runs from 470.1 to 537.575,
            // the limits of Blocks 470, 19 and 20 together. B1 runs from 537.6 to 614.375, Blocks
            // 21 to 23.
            Create_Linear_Model(Make: "Lectrosonics", Model: "3 Block", Range: "A1", LowerRangeLimit: 470.1M, UpperRangeLimit: 537.575M, FreqStep: new decimal(0.025), ModelID: "{7E69D5D6-C597-4636-A85F-32F4CB30A4BB}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "3 Block", Range: "B1", LowerRangeLimit: 537.6M, UpperRangeLimit: 614.375M, FreqStep: new decimal(0.025), ModelID: "{B6432B5A-AD7E-4B18-BAF2-91D068A85A9F}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "3 Block", Range: "C1", LowerRangeLimit: 614.4M, UpperRangeLimit: 691.175M, FreqStep: new decimal(0.025), ModelID: "{A4491D0D-6D17-48B7-9888-0741ECC16F7A}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "3 Block", Range: "D1", LowerRangeLimit: 691.2M, UpperRangeLimit: 767.975M, FreqStep: new decimal(0.025), ModelID: "{3253FFB6-E3BE-4F49-A5F3-9E48D95B8F21}");

            // The DSW models pass the same IM3 and IM3tx3 values for every block, and they cover
            // only Block 470 through Block 26.
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 470", LowerRangeLimit: 470.1M, UpperRangeLimit: 495.6M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{8BCFE64B-2655-458F-B84A-352D579F291D}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 19", LowerRangeLimit: 486.4M, UpperRangeLimit: 511.975M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{ABF56F90-530F-4725-9B83-EF611530CB4B}");
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 20", LowerRangeLimit: 512M, UpperRangeLimit: 537.575M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{4D2F203C-2CEF-44EF-A112-DE7FCE779C11}", Color: Color.Black);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 21", LowerRangeLimit: 537.6M, UpperRangeLimit: 563.175M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{B468EBFC-9DDA-48D7-8640-99DFFA9BDF47}", Color: Color.Brown);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 22", LowerRangeLimit: 563.2M, UpperRangeLimit: 588.775M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{7AA1E716-49DD-4E06-B531-D4FAF27C27C1}", Color: Color.Red);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 23", LowerRangeLimit: 588.8M, UpperRangeLimit: 614.375M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{48205F57-DB72-46D6-8CFB-902156DE2EA7}", Color: Color.Orange);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 24", LowerRangeLimit: 614.4M, UpperRangeLimit: 639.975M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{91B28AAE-C855-413C-AA9E-4BAD4C28CCE5}", Color: Color.Yellow);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 25", LowerRangeLimit: 640, UpperRangeLimit: 665.575M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{33E6359F-DCAC-45ED-B01F-7131C3F5BCB3}", Color: Color.Green);
            Create_Linear_Model(Make: "Lectrosonics", Model: "DSW", Range: "Block 26", LowerRangeLimit: 665.6M, UpperRangeLimit: 691.175M, FreqStep: new decimal(0.025), IM3: new decimal(0.349), IM3tx3: new decimal(0.099), ModelID: "{9B4B2543-F789-4815-BD14-46445A9DC6F2}", Color: Color.Blue);
            // M2T is the only model here that also passes IM5 and IM7, over one range that spans
            // from Block 470 to the end of Block 23's 100 KHz range.
            Create_Linear_Model(Make: "Lectrosonics", Model: "M2T", Range: "A1B1", LowerRangeLimit: 470.1M, UpperRangeLimit: 607.95M, FreqStep: new decimal(0.025), IM3: new decimal(0.399), IM3tx3: new decimal(0.199), IM5: new decimal(0.099), IM7: new decimal(0.099), ModelID: "{A1014C68-468D-451B-8901-8C3051578151}");

            #endregion "M2/M4/M5 HO-X/MK-X/AA/TOM"

        }

        //Based on the Numbers provided by Lectrosonics from their Wireless Designer software
        private static void Lectrosonics_D4_Quad() {
            // The D4 channels are a fixed table, not computed from a step, so FreqStep is set to
            // the -1 marker rather than a real step.
            clsSystem o = new clsSystem();
            o.LowerRangeLimit = 902.0M;
            o.UpperRangeLimit = 928.0M;
            o.Bandwidth = 3.999M;
            o.IM3 = -1; //No Published IM3
            // IM3tx3, IM5 and IM7 use the same -1 marker as IM3 for a value that has none.
            o.IM3tx3 = -1;
            o.IM5 = -1;
            o.IM7 = -1;
            o.FreqStep = -1; //Unspecified
            o.Make = "Lectrosonics";
            o.Model = "D4/M4";
            o.Range = "4 Channel"; //4 Channel iteration
            o.ModelID = new Guid("{05018E0F-0F20-4c33-8A14-62EBD93C664B}");
            o.IsPrebuilt = true;
            o.IsBasicEdition = true;

            // There are five slots for four channels because slot 0 stays at its default and
            // channels occupy slots 1 to 4, the same layout the generators use. The first three
            // channels are 4.608 MHz apart, and Ch 4 sits 6.912 above Ch 3.
            udtPresets[] p = new udtPresets[5];
            p[1].Ch = "Ch 1";
            p[1].Freq = 907.776M;
            p[2].Ch = "Ch 2";
            p[2].Freq = 912.384M;
            p[3].Ch = "Ch 3";
            p[3].Freq = 916.992M;
            p[4].Ch = "Ch 4";
            p[4].Freq = 923.904M;

            // The presets are loaded before the system is added, so it reaches the collection
            // complete.
            o.LoadPresets(p);

            // add receives the local by reference.
            Program.PresetModels.add(ref o);
            o = null;
        }
        //Based on the Numbers provided by Lectrosonics from their Wireless Designer software
        private static void Lectrosonics_D4_Dual() {
            clsSystem o = new clsSystem();
            o.LowerRangeLimit = 902.0M;
            o.UpperRangeLimit = 928.0M;
            // The bandwidth is about half the quad version's, matching the tighter channel spacing
            // below.
            o.Bandwidth = 1.999M;
            o.IM3 = -1; //No Published IM3
            o.IM3tx3 = -1;
            o.IM5 = -1;
            o.IM7 = -1;
            o.FreqStep = -1; //Unspecified
            o.Make = "Lectrosonics";
            o.Model = "D4/M4";
            o.Range = "2 Channel"; //2 Channel iteration
            o.ModelID = new Guid("{8E85687F-82FA-4f2a-A20B-DD04C52CA11D}");
            o.IsPrebuilt = true;
            o.IsBasicEdition = true;

            // Nine slots hold eight channels from slot 1. They are spaced 2.304 MHz apart except
            // between Ch 6 and Ch 7, where the 4.608 gap leaves out 920.448.
            udtPresets[] p = new udtPresets[9];
            p[1].Ch = "Ch 1";
            p[1].Freq = 906.624M;
            p[2].Ch = "Ch 2";
            p[2].Freq = 908.928M;
            p[3].Ch = "Ch 3";
            p[3].Freq = 911.232M;
            p[4].Ch = "Ch 4";
            p[4].Freq = 913.536M;
            p[5].Ch = "Ch 5";
            p[5].Freq = 915.84M;
            p[6].Ch = "Ch 6";
            p[6].Freq = 918.144M;
            p[7].Ch = "Ch 7";
            p[7].Freq = 922.752M;
            p[8].Ch = "Ch 8";
            p[8].Freq = 925.056M;

            o.LoadPresets(p);

            Program.PresetModels.add(ref o);
            o = null;
        }

        //M2/M4/M5 HO-X/MK-X/AA/TOM VHF IFB 175 KHz
        private static void Lectrosonics_blk_vhf(decimal FreqStart, decimal FreqEnd, string Block, string ModelID, Color Color = default(Color)) {
            
            int intPresetGroup = 0;
            int intChannelInGroup = 0;
            // new decimal(0.175) converts the double to exactly 0.175, so repeated decimal
            // additions stay on the grid and the equality test below can match the end frequency.
            decimal FreqEnd_ = 0, FreqStep = new decimal(0.175), _FreqStart = 0; //175KHz steps
            bool _exit = false;

            clsSystem oSys = new clsSystem();
            oSys.LowerRangeLimit = FreqStart;
            oSys.UpperRangeLimit = FreqEnd;
            oSys.FreqStep = FreqStep;
            oSys.Make = "Lectrosonics";
            oSys.Model = "175 KHz";
            oSys.Range = Block;
            // When no Color argument is given, this stores Color.Empty.
            oSys.Color = Color;
            oSys.ModelID = new Guid(ModelID);
            oSys.IsPrebuilt = true;
            oSys.IsBasicEdition = true;

            // The loop works from the limits and step as oSys holds them, not from the raw
            // arguments.
            FreqStart = oSys.LowerRangeLimit;
            FreqEnd_ = oSys.UpperRangeLimit;
            FreqStep = oSys.FreqStep;

            // The quotient is the number of steps. The +2 adds one because the preset count is
            // steps plus one, and one more for the unused slot 0. Convert.ToInt32 rounds the
            // quotient to the nearest integer. For the VHF range, 238 + 2 gives 240 slots, filled
            // from 1 to 239.
            udtPresets[] p = new udtPresets[System.Convert.ToInt32((FreqEnd_ - FreqStart) / FreqStep) + 2];
            int intX = 1;

            // Groups and channels each run from 0 to F, which caps one call at 256 presets. A
            // range with more steps would stop after F/F.
            for(intPresetGroup = 0; intPresetGroup <= 0x0F; intPresetGroup++) {
                for(intChannelInGroup = 0; intChannelInGroup <= 0x0F; intChannelInGroup++) {
                    // Once the end frequency has been written, this leaves the inner loop. The
                    // matching check after it leaves the outer loop.
                    if(_exit) {
                        break;
                    }

                    // Within a group, the frequency is the group's base plus the channel index
                    // times the step, so a group covers 16 consecutive steps.
                    _FreqStart = FreqStart + (decimal)intChannelInGroup * FreqStep;
                    // Both numbers are written in uppercase hex, so group 10 channel 12 becomes
                    // A/C.
                    p[intX].Ch = string.Format("{0}/{1}", System.Convert.ToString(intPresetGroup, 16).ToUpper(), System.Convert.ToString(intChannelInGroup, 16).ToUpper());
                    p[intX].Freq = _FreqStart;
                    // Only an exact match stops generation. The range must therefore be a whole
                    // number of steps, and the last preset is exactly the upper limit.
                    if(_FreqStart == FreqEnd_) {
                        _exit = true;
                    }
                    intX++;
                }
                if(_exit) {
                    break;
                }
                else {
                    // The next group begins one step after this group's last channel (channel F),
                    // so the frequencies continue without a gap across groups.
                    FreqStart = _FreqStart + FreqStep;
                }
            }

            //Fill the Array with frequency entries
            oSys.LoadPresets(p);

            Program.PresetModels.add(ref oSys);
            oSys = null;
        }

        //M2/M4/M5 HO-X/MK-X/AA/TOM 100 KHz
        private static void Lectrosonics_blk_X(decimal FreqStart, decimal FreqEnd, string Block, string ModelID, Color Color = default(Color)) {

            int intPresetGroup = 0;
            int intChannelInGroup = 0;
            // new decimal(0.1) gives exactly 0.1, which keeps every generated frequency on the 100
            // KHz grid so the end test can match.
            decimal FreqEnd_ = 0, FreqStep = new decimal(0.1), _FreqStart = 0; //100KHz steps
            bool _exit = false;

            clsSystem oSys = new clsSystem();
            oSys.LowerRangeLimit = FreqStart;
            oSys.UpperRangeLimit = FreqEnd;
            oSys.FreqStep = FreqStep;
            oSys.Make = "Lectrosonics";
            // The model label is fixed; only the Range text, the limits, the Color and the ModelID
            // differ between blocks.
            oSys.Model = "100 KHz";
            oSys.Range = Block;
            oSys.Color = Color;
            oSys.ModelID = new Guid(ModelID);
            oSys.IsPrebuilt = true;
            oSys.IsBasicEdition = true;

            FreqStart = oSys.LowerRangeLimit;
            FreqEnd_ = oSys.UpperRangeLimit;
            FreqStep = oSys.FreqStep;

            // The (int) cast truncates the quotient, whereas the VHF version rounds it. For limits
            // on the grid the result is the same. For Block 23, 19.1 / 0.1 = 191 steps, giving 193
            // slots, and the last preset, at 607.9, is labelled B/F.
            udtPresets[] p = new udtPresets[((int)((FreqEnd_ - FreqStart) / FreqStep)) + 2];
            int intX = 1;

            // This follows the same 16 by 16 walk as the VHF generator. Block 944 spans 78 steps
            // and so stops at 4/E.
            for(intPresetGroup = 0; intPresetGroup <= 0x0F; intPresetGroup++) {
                for(intChannelInGroup = 0; intChannelInGroup <= 0x0F; intChannelInGroup++) {
                    if(_exit) {
                        break;
                    }

                    // Block 19 starts at 486.4, so channel 0/3 is 486.7 and channel 1/0 is 488.0.
                    _FreqStart = FreqStart + (decimal)intChannelInGroup * FreqStep;
                    p[intX].Ch = string.Format("{0}/{1}", System.Convert.ToString(intPresetGroup, 16).ToUpper(), System.Convert.ToString(intChannelInGroup, 16).ToUpper());
                    p[intX].Freq = _FreqStart;
                    // A block whose end is not a whole number of 0.1 steps from its start never
                    // sets this flag.
                    if(_FreqStart == FreqEnd_) {
                        _exit = true;
                    }

                    // The slot advances with every channel written, so it always equals the
                    // preset's step index plus one.
                    intX++;
                }
                if(_exit) {
                    break;
                }
                else {
                    // The next group's base is one step past the last channel, for example 0/F at
                    // 471.6 makes 1/0 471.7 in Block 470.
                    FreqStart = _FreqStart + FreqStep;
                }
            }

            //Fill the Array with frequency entries
            oSys.LoadPresets(p);

            // Each call adds one model, identified by the ModelID GUID parsed above.
            Program.PresetModels.add(ref oSys);
            oSys = null;
        }

    }
}
