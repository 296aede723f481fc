/*
 * Builds the built-in Mipro ACT-818/828 "5F Groups" preset as one clsSystem and hands it to
 * Program.PresetModels. The method first sets the band, 542 to 602.675 in 0.025 steps, the 0.599
 * bandwidth, the make, model, range name, fixed ModelID and both edition flags. It then fills a
 * udtPresets table of 206 group/channel entries in ascending frequency and passes it to
 * LoadPresets. Only after that is the system registered by ref and the local cleared, so the
 * object handed over already carries its settings and its table. The band starts at 542, the
 * frequency where the 5E Groups preset in the same partial class ends, and both tables put a G17
 * channel on that shared edge.
 */
namespace DRALAVIA
{
    /// <summary>
    /// Pins the GUID reported for this class, so it stays the same across builds. Changing it gives
    /// the type a different identity to anything that looks it up by GUID.
    /// </summary>
    public partial class clsPresetModels
    {
        /// <summary>
        /// Builds the 5F Groups preset and registers it. Each call constructs and adds a fresh
        /// clsSystem.
        /// </summary>
        private static void Mipro_ACT818_5F_Groups()
        {
            // Group 5F
            var NJ4 = new clsSystem();
            {
                // The limits equal the first and last preset frequencies, preArr[1] at 542.0 and
                // preArr[206] at 602.675, so the presets fill the band edge to edge.
                NJ4.LowerRangeLimit = 542M;
                // The upper limit matches the highest entry, G8 C12 at 602.675, and not the G17 C3
                // top at 602.0. Moving or removing that last entry therefore means changing this
                // value as well. The 5E preset, by contrast, ends on a whole 542, exactly 60 above
                // its lower limit.
                NJ4.UpperRangeLimit = 602.675M;
                // Every preset frequency lies on this grid counted from the lower limit, e.g.
                // 542.275 = 542 + 11 × 0.025. The band spans 602.675 − 542 = 60.675, which is 2427
                // steps and so 2428 tunable points.
                NJ4.FreqStep = 0.025M;
                // new decimal(double) rounds to at most 15 significant digits, so 0.599 and
                // literals such as 542.275 below come out as exact decimals with no binary
                // rounding residue. The limits and step above use M literals, which are exact as
                // written.
                NJ4.Bandwidth = new decimal(0.599);
                // Make and Model carry the same strings as in the 5E Groups method. The two
                // presets therefore sit side by side under one make and model and differ in Range,
                // ModelID, band and table.
                NJ4.Make = "Mipro";
                NJ4.Model = "ACT-818/828";
                // This range name is what tells the preset apart from its 5E sibling when both are
                // listed under the same make and model, so it has to stay distinct from "5E
                // Groups".
                NJ4.Range = "5F Groups";
                // A fixed literal gives the same ModelID on every run. Creating a new Guid here
                // would give the model a different identity each time.
                NJ4.ModelID = new System.Guid("{07DAD418-BFA5-4305-B96D-485E853A2DF0}");
                // Both flags take the same true values as in the 5E method, and nothing later in
                // this method changes them, so they reach add exactly as written here.
                NJ4.IsPrebuilt = true;
                NJ4.IsBasicEdition = true;

                // Entries are written to indexes 1 to 206, so the array needs 207 slots. Element 0
                // is never assigned and keeps the struct defaults: a null Ch and a Freq of 0. To
                // add an entry, grow this size as well as using the next index, or the write
                // throws IndexOutOfRangeException.
                udtPresets[] preArr = new udtPresets[207];
                // Fields are assigned straight on the array elements, which works only because
                // udtPresets is a value type whose slots already exist with default fields.
                // Entries run in ascending frequency from 542 up to 602.675, so inserting one
                // mid-list means renumbering every later index.
                preArr[1].Ch = "G17, C1";
                // All groups are interleaved in one list, so neighbouring entries can be a single
                // step apart yet belong to different groups. For example, G10 C1 sits at 542.375
                // and G9 C1 at 542.4.
                preArr[1].Freq = new decimal(542.0);
                // 542.1 is 4 steps above the lower limit, since 0.1 / 0.025 = 4. A value that does
                // not land on a whole step count would fall off the FreqStep grid.
                preArr[2].Ch = "G7, C1";
                preArr[2].Freq = new decimal(542.1);
                preArr[3].Ch = "G4, C1";
                preArr[3].Freq = new decimal(542.275);
                preArr[4].Ch = "G10, C1";
                preArr[4].Freq = new decimal(542.375);
                preArr[5].Ch = "G9, C1";
                preArr[5].Freq = new decimal(542.4);
                // Group/channel pairs that share a frequency go in one entry, so each frequency
                // appears once. The first pair is written as "G2, C1" and each further pair is
                // appended as ", G11/C1".
                preArr[6].Ch = "G2, C1, G11/C1";
                // 542.55 is 22 steps above 542, since 0.55 / 0.025 = 22. G11 C1 has no entry of
                // its own and exists only as the second pair in this label.
                preArr[6].Freq = new decimal(542.55);
                // G6 C1 likewise appears only inside this label, behind G1 C1 at 542.7. Group 6
                // shares a frequency three times in this list: here, at 547.575 and at 596.825.
                preArr[7].Ch = "G1, C1, G6/C1";
                preArr[7].Freq = new decimal(542.7);
                preArr[8].Ch = "G12, C1";
                preArr[8].Freq = new decimal(542.75);
                preArr[9].Ch = "G3, C1";
                preArr[9].Freq = new decimal(542.85);
                preArr[10].Ch = "G8, C1";
                // The trailing .0 is only how the double literal is written; the value is 543,
                // which is 40 steps above 542.
                preArr[10].Freq = new decimal(543.0);
                preArr[11].Ch = "G7, C2";
                preArr[11].Freq = new decimal(543.1);
                preArr[12].Ch = "G16, C1";
                preArr[12].Freq = new decimal(543.25);
                preArr[13].Ch = "G4, C2";
                preArr[13].Freq = new decimal(543.275);
                preArr[14].Ch = "G11, C2";
                preArr[14].Freq = new decimal(543.35);
                preArr[15].Ch = "G10, C2";
                // G11 C2 at 543.35 and G10 C2 at 543.375 are one step apart, yet they sit in
                // different groups, which only the Ch labels reveal.
                preArr[15].Freq = new decimal(543.375);
                preArr[16].Ch = "G12, C2";
                preArr[16].Freq = new decimal(543.575);
                preArr[17].Ch = "G14, C1";
                preArr[17].Freq = new decimal(543.65);
                preArr[18].Ch = "G1, C2";
                preArr[18].Freq = new decimal(543.7);
                preArr[19].Ch = "G2, C2";
                preArr[19].Freq = new decimal(544.0);
                preArr[20].Ch = "G16, C2";
                preArr[20].Freq = new decimal(544.05);
                preArr[21].Ch = "G5, C1";
                preArr[21].Freq = new decimal(544.125);
                // G13 C1 has no entry of its own; group 13's first channel exists only behind G9
                // C2 at 544.375.
                preArr[22].Ch = "G9, C2, G13/C1";
                preArr[22].Freq = new decimal(544.375);
                preArr[23].Ch = "G8, C2";
                preArr[23].Freq = new decimal(544.425);
                preArr[24].Ch = "G14, C2";
                preArr[24].Freq = new decimal(544.45);
                preArr[25].Ch = "G6, C2";
                preArr[25].Freq = new decimal(544.675);
                preArr[26].Ch = "G15, C1";
                preArr[26].Freq = new decimal(545.025);
                preArr[27].Ch = "G5, C2";
                preArr[27].Freq = new decimal(545.125);
                preArr[28].Ch = "G13, C2";
                preArr[28].Freq = new decimal(545.2);
                preArr[29].Ch = "G3, C2";
                preArr[29].Freq = new decimal(545.375);
                preArr[30].Ch = "G15, C2";
                preArr[30].Freq = new decimal(545.825);
                preArr[31].Ch = "G10, C3";
                preArr[31].Freq = new decimal(546.025);
                preArr[32].Ch = "G8, C3";
                preArr[32].Freq = new decimal(546.35);
                preArr[33].Ch = "G11, C3";
                preArr[33].Freq = new decimal(546.55);
                preArr[34].Ch = "G7, C3";
                preArr[34].Freq = new decimal(546.625);
                preArr[35].Ch = "G12, C3";
                preArr[35].Freq = new decimal(547.225);
                preArr[36].Ch = "G16, C3";
                preArr[36].Freq = new decimal(547.25);
                // G5 C3 and G6 C3 share 547.575, so one entry stands for two groups' third
                // channels.
                preArr[37].Ch = "G5, C3, G6/C3";
                preArr[37].Freq = new decimal(547.575);
                preArr[38].Ch = "G4, C3";
                preArr[38].Freq = new decimal(547.625);
                preArr[39].Ch = "G14, C3";
                preArr[39].Freq = new decimal(547.65);
                preArr[40].Ch = "G11, C4";
                preArr[40].Freq = new decimal(547.75);
                preArr[41].Ch = "G2, C3, G7/C4";
                preArr[41].Freq = new decimal(548.15);
                preArr[42].Ch = "G3, C3";
                preArr[42].Freq = new decimal(548.4);
                preArr[43].Ch = "G16, C4";
                preArr[43].Freq = new decimal(548.45);
                preArr[44].Ch = "G12, C4";
                preArr[44].Freq = new decimal(548.475);
                preArr[45].Ch = "G9, C3";
                preArr[45].Freq = new decimal(548.775);
                preArr[46].Ch = "G13, C3, G14/C4";
                preArr[46].Freq = new decimal(548.85);
                preArr[47].Ch = "G15, C3";
                preArr[47].Freq = new decimal(549.025);
                preArr[48].Ch = "G11, C5";
                preArr[48].Freq = new decimal(549.35);
                preArr[49].Ch = "G1, C3";
                preArr[49].Freq = new decimal(549.95);
                preArr[50].Ch = "G16, C5";
                preArr[50].Freq = new decimal(550.05);
                preArr[51].Ch = "G13, C4";
                preArr[51].Freq = new decimal(550.1);
                // G12 C5 and G15 C4 share 550.225, which is 329 steps above 542, since 8.225 /
                // 0.025 = 329.
                preArr[52].Ch = "G12, C5, G15/C4";
                preArr[52].Freq = new decimal(550.225);
                preArr[53].Ch = "G14, C5";
                preArr[53].Freq = new decimal(550.45);
                preArr[54].Ch = "G8, C4";
                preArr[54].Freq = new decimal(550.6);
                preArr[55].Ch = "G2, C4, G11/C6";
                preArr[55].Freq = new decimal(551.35);
                preArr[56].Ch = "G5, C4";
                preArr[56].Freq = new decimal(551.65);
                preArr[57].Ch = "G15, C5";
                preArr[57].Freq = new decimal(551.825);
                preArr[58].Ch = "G13, C5";
                preArr[58].Freq = new decimal(551.85);
                preArr[59].Ch = "G16, C6";
                preArr[59].Freq = new decimal(552.05);
                preArr[60].Ch = "G1, C4";
                preArr[60].Freq = new decimal(552.4);
                preArr[61].Ch = "G14, C6";
                preArr[61].Freq = new decimal(552.45);
                preArr[62].Ch = "G3, C4";
                preArr[62].Freq = new decimal(552.475);
                preArr[63].Ch = "G12, C6";
                preArr[63].Freq = new decimal(552.525);
                preArr[64].Ch = "G9, C4";
                preArr[64].Freq = new decimal(553.775);
                preArr[65].Ch = "G15, C6";
                preArr[65].Freq = new decimal(553.825);
                preArr[66].Ch = "G11, C7";
                preArr[66].Freq = new decimal(553.925);
                preArr[67].Ch = "G13, C6";
                preArr[67].Freq = new decimal(554.15);
                preArr[68].Ch = "G10, C4";
                preArr[68].Freq = new decimal(554.375);
                preArr[69].Ch = "G16, C7";
                preArr[69].Freq = new decimal(554.625);
                preArr[70].Ch = "G6, C4";
                preArr[70].Freq = new decimal(554.65);
                preArr[71].Ch = "G7, C5";
                preArr[71].Freq = new decimal(554.8);
                preArr[72].Ch = "G14, C7";
                preArr[72].Freq = new decimal(555.025);
                preArr[73].Ch = "G12, C7";
                preArr[73].Freq = new decimal(555.3);
                preArr[74].Ch = "G6, C5";
                preArr[74].Freq = new decimal(556.175);
                preArr[75].Ch = "G10, C5";
                preArr[75].Freq = new decimal(556.35);
                preArr[76].Ch = "G15, C7";
                preArr[76].Freq = new decimal(556.4);
                preArr[77].Ch = "G9, C5";
                preArr[77].Freq = new decimal(556.75);
                preArr[78].Ch = "G7, C6";
                preArr[78].Freq = new decimal(556.775);
                preArr[79].Ch = "G11, C8";
                preArr[79].Freq = new decimal(556.9);
                preArr[80].Ch = "G13, C7";
                preArr[80].Freq = new decimal(556.925);
                preArr[81].Ch = "G4, C4";
                preArr[81].Freq = new decimal(557.125);
                preArr[82].Ch = "G16, C8";
                preArr[82].Freq = new decimal(557.6);
                preArr[83].Ch = "G1, C5";
                preArr[83].Freq = new decimal(557.75);
                preArr[84].Ch = "G14, C8";
                preArr[84].Freq = new decimal(558.0);
                preArr[85].Ch = "G12, C8";
                preArr[85].Freq = new decimal(558.475);
                // G12 C8 at 558.475 and G12 C9 at 559.525 sit at neighbouring indexes 85 and 86,
                // so no other entry lies between these two channels of group 12. The gap is 1.05,
                // or 42 steps.
                preArr[86].Ch = "G12, C9";
                preArr[86].Freq = new decimal(559.525);
                preArr[87].Ch = "G13, C8";
                preArr[87].Freq = new decimal(560.1);
                preArr[88].Ch = "G8, C5";
                preArr[88].Freq = new decimal(560.325);
                preArr[89].Ch = "G2, C5";
                preArr[89].Freq = new decimal(560.65);
                preArr[90].Ch = "G10, C6";
                // 561.0 lies 760 steps above 542, since 19 / 0.025 = 760. The whole values in this
                // list, such as 544.0, 558.0, 561.0 and 583.0, each fall on a multiple of 40
                // steps.
                preArr[90].Freq = new decimal(561.0);
                preArr[91].Ch = "G13, C9";
                preArr[91].Freq = new decimal(561.15);
                preArr[92].Ch = "G15, C8";
                preArr[92].Freq = new decimal(561.375);
                preArr[93].Ch = "G3, C5";
                preArr[93].Freq = new decimal(561.55);
                preArr[94].Ch = "G5, C5";
                preArr[94].Freq = new decimal(562.075);
                preArr[95].Ch = "G11, C9";
                preArr[95].Freq = new decimal(563.25);
                preArr[96].Ch = "G4, C5";
                preArr[96].Freq = new decimal(563.375);
                preArr[97].Ch = "G16, C9";
                preArr[97].Freq = new decimal(563.95);
                preArr[98].Ch = "G14, C9";
                preArr[98].Freq = new decimal(564.35);
                preArr[99].Ch = "G15, C9";
                preArr[99].Freq = new decimal(564.75);
                preArr[100].Ch = "G12, C10";
                preArr[100].Freq = new decimal(565.775);
                preArr[101].Ch = "G4, C6";
                preArr[101].Freq = new decimal(566.025);
                preArr[102].Ch = "G11, C10";
                preArr[102].Freq = new decimal(566.625);
                preArr[103].Ch = "G6, C6";
                preArr[103].Freq = new decimal(567.175);
                preArr[104].Ch = "G16, C10";
                preArr[104].Freq = new decimal(567.325);
                preArr[105].Ch = "G13, C10";
                preArr[105].Freq = new decimal(567.4);
                preArr[106].Ch = "G14, C10";
                preArr[106].Freq = new decimal(567.725);
                preArr[107].Ch = "G5, C6";
                preArr[107].Freq = new decimal(568.15);
                preArr[108].Ch = "G2, C6";
                preArr[108].Freq = new decimal(568.45);
                preArr[109].Ch = "G3, C6";
                preArr[109].Freq = new decimal(569.1);
                preArr[110].Ch = "G9, C6";
                preArr[110].Freq = new decimal(569.875);
                preArr[111].Ch = "G17, C2";
                // 572.0 lies 1200 steps above 542 and 1200 steps below 602.0. That places G17 C2
                // exactly midway between the other two G17 channels.
                preArr[111].Freq = new decimal(572.0);
                preArr[112].Ch = "G15, C10";
                preArr[112].Freq = new decimal(574.5);
                preArr[113].Ch = "G1, C6";
                preArr[113].Freq = new decimal(574.65);
                preArr[114].Ch = "G7, C7";
                preArr[114].Freq = new decimal(574.9);
                preArr[115].Ch = "G9, C7";
                preArr[115].Freq = new decimal(575.325);
                preArr[116].Ch = "G10, C7";
                preArr[116].Freq = new decimal(575.475);
                preArr[117].Ch = "G11, C11";
                preArr[117].Freq = new decimal(575.6);
                preArr[118].Ch = "G6, C7";
                preArr[118].Freq = new decimal(576.25);
                preArr[119].Ch = "G15, C11";
                preArr[119].Freq = new decimal(576.3);
                preArr[120].Ch = "G14, C11";
                preArr[120].Freq = new decimal(576.7);
                preArr[121].Ch = "G12, C11";
                preArr[121].Freq = new decimal(577.2);
                preArr[122].Ch = "G5, C7";
                preArr[122].Freq = new decimal(577.225);
                preArr[123].Ch = "G1, C7";
                preArr[123].Freq = new decimal(577.55);
                preArr[124].Ch = "G11, C12";
                preArr[124].Freq = new decimal(577.775);
                preArr[125].Ch = "G8, C6";
                preArr[125].Freq = new decimal(578.15);
                preArr[126].Ch = "G16, C11";
                preArr[126].Freq = new decimal(578.475);
                preArr[127].Ch = "G15, C12";
                preArr[127].Freq = new decimal(578.675);
                preArr[128].Ch = "G13, C11";
                preArr[128].Freq = new decimal(578.825);
                preArr[129].Ch = "G14, C12";
                preArr[129].Freq = new decimal(578.875);
                preArr[130].Ch = "G8, C7";
                preArr[130].Freq = new decimal(579.15);
                preArr[131].Ch = "G15, C13";
                preArr[131].Freq = new decimal(580.075);
                preArr[132].Ch = "G12, C12";
                preArr[132].Freq = new decimal(581.9);
                preArr[133].Ch = "G6, C8";
                preArr[133].Freq = new decimal(582.325);
                preArr[134].Ch = "G7, C8";
                preArr[134].Freq = new decimal(582.45);
                preArr[135].Ch = "G11, C13";
                preArr[135].Freq = new decimal(582.75);
                preArr[136].Ch = "G2, C7";
                preArr[136].Freq = new decimal(582.925);
                preArr[137].Ch = "G4, C7";
                preArr[137].Freq = new decimal(582.95);
                preArr[138].Ch = "G8, C8";
                preArr[138].Freq = new decimal(583.0);
                preArr[139].Ch = "G10, C8";
                preArr[139].Freq = new decimal(583.275);
                preArr[140].Ch = "G16, C12";
                preArr[140].Freq = new decimal(583.45);
                preArr[141].Ch = "G13, C12";
                preArr[141].Freq = new decimal(583.525);
                preArr[142].Ch = "G14, C13";
                preArr[142].Freq = new decimal(583.85);
                preArr[143].Ch = "G16, C13";
                preArr[143].Freq = new decimal(585.625);
                preArr[144].Ch = "G12, C13";
                preArr[144].Freq = new decimal(585.725);
                preArr[145].Ch = "G15, C14";
                preArr[145].Freq = new decimal(586.425);
                preArr[146].Ch = "G3, C7";
                preArr[146].Freq = new decimal(587.225);
                preArr[147].Ch = "G13, C13";
                preArr[147].Freq = new decimal(587.35);
                preArr[148].Ch = "G2, C8";
                preArr[148].Freq = new decimal(587.575);
                preArr[149].Ch = "G5, C8";
                preArr[149].Freq = new decimal(588.225);
                preArr[150].Ch = "G11, C14";
                preArr[150].Freq = new decimal(588.525);
                preArr[151].Ch = "G1, C8, G3/C8";
                preArr[151].Freq = new decimal(589.2);
                preArr[152].Ch = "G1, C10";
                preArr[152].Freq = new decimal(589.4);
                preArr[153].Ch = "G2, C9";
                preArr[153].Freq = new decimal(589.55);
                preArr[154].Ch = "G14, C14";
                preArr[154].Freq = new decimal(589.625);
                preArr[155].Ch = "G5, C9";
                preArr[155].Freq = new decimal(589.75);
                preArr[156].Ch = "G4, C8";
                preArr[156].Freq = new decimal(590.35);
                preArr[157].Ch = "G9, C8";
                preArr[157].Freq = new decimal(590.45);
                preArr[158].Ch = "G7, C9";
                preArr[158].Freq = new decimal(591.525);
                preArr[159].Ch = "G8, C9";
                preArr[159].Freq = new decimal(591.675);
                preArr[160].Ch = "G15, C15";
                preArr[160].Freq = new decimal(592.2);
                preArr[161].Ch = "G10, C9";
                preArr[161].Freq = new decimal(592.575);
                preArr[162].Ch = "G6, C9";
                preArr[162].Freq = new decimal(592.75);
                preArr[163].Ch = "G9, C9";
                preArr[163].Freq = new decimal(592.9);
                preArr[164].Ch = "G4, C9";
                preArr[164].Freq = new decimal(593.45);
                preArr[165].Ch = "G1, C9";
                preArr[165].Freq = new decimal(593.55);
                preArr[166].Ch = "G16, C14";
                preArr[166].Freq = new decimal(594.2);
                preArr[167].Ch = "G9, C10";
                preArr[167].Freq = new decimal(594.4);
                preArr[168].Ch = "G16, C15";
                preArr[168].Freq = new decimal(595.575);
                preArr[169].Ch = "G7, C10";
                preArr[169].Freq = new decimal(595.6);
                preArr[170].Ch = "G10, C10";
                preArr[170].Freq = new decimal(595.775);
                preArr[171].Ch = "G3, C9";
                preArr[171].Freq = new decimal(595.85);
                preArr[172].Ch = "G12, C14";
                preArr[172].Freq = new decimal(596.45);
                preArr[173].Ch = "G16, C16";
                preArr[173].Freq = new decimal(596.55);
                // This is the only entry in this table with three pairs. G5 C10, G6 C10 and G11
                // C15 all sit on 596.825, with the first pair in comma form and the other two in
                // slash form.
                preArr[174].Ch = "G5, C10, G6/C10, G11/C15";
                preArr[174].Freq = new decimal(596.825);
                preArr[175].Ch = "G3, C10";
                preArr[175].Freq = new decimal(597.375);
                preArr[176].Ch = "G8, C10";
                preArr[176].Freq = new decimal(597.425);
                preArr[177].Ch = "G2, C10";
                preArr[177].Freq = new decimal(597.9);
                preArr[178].Ch = "G14, C15";
                preArr[178].Freq = new decimal(597.925);
                preArr[179].Ch = "G13, C14";
                preArr[179].Freq = new decimal(598.075);
                preArr[180].Ch = "G4, C10";
                preArr[180].Freq = new decimal(598.25);
                preArr[181].Ch = "G12, C15";
                preArr[181].Freq = new decimal(598.45);
                preArr[182].Ch = "G7, C11";
                preArr[182].Freq = new decimal(598.625);
                preArr[183].Ch = "G6, C11";
                preArr[183].Freq = new decimal(599.275);
                preArr[184].Ch = "G5, C11";
                preArr[184].Freq = new decimal(599.725);
                preArr[185].Ch = "G8, C11";
                preArr[185].Freq = new decimal(599.75);
                preArr[186].Ch = "G12, C16";
                preArr[186].Freq = new decimal(599.875);
                preArr[187].Ch = "G10, C11";
                preArr[187].Freq = new decimal(599.925);
                preArr[188].Ch = "G13, C15";
                preArr[188].Freq = new decimal(600.075);
                preArr[189].Ch = "G6, C12";
                preArr[189].Freq = new decimal(600.275);
                // 600.325, 600.35 and 600.375 go to G9, G1 and G4 in that order, so three
                // neighbouring steps belong to three different groups.
                preArr[190].Ch = "G9, C11";
                preArr[190].Freq = new decimal(600.325);
                preArr[191].Ch = "G1, C11";
                preArr[191].Freq = new decimal(600.35);
                preArr[192].Ch = "G4, C11";
                preArr[192].Freq = new decimal(600.375);
                preArr[193].Ch = "G2, C11";
                preArr[193].Freq = new decimal(600.55);
                preArr[194].Ch = "G11, C16";
                preArr[194].Freq = new decimal(600.6);
                preArr[195].Ch = "G3, C11";
                preArr[195].Freq = new decimal(600.9);
                preArr[196].Ch = "G7, C12";
                preArr[196].Freq = new decimal(601.15);
                // This one entry holds the twelfth channel of both G9 and G10 at 601.375. Changing
                // its frequency moves both channels together.
                preArr[197].Ch = "G9, C12, G10/C12";
                preArr[197].Freq = new decimal(601.375);
                // 601.5, 601.525 and 601.55 are again consecutive steps that go to G13, G15 and
                // G2. Inserting anything between them would break the one-step spacing and shift
                // every later index.
                preArr[198].Ch = "G13, C16";
                preArr[198].Freq = new decimal(601.5);
                preArr[199].Ch = "G15, C16";
                preArr[199].Freq = new decimal(601.525);
                preArr[200].Ch = "G2, C12";
                preArr[200].Freq = new decimal(601.55);
                // G14 C16 shares 601.7 with G5 C12, so group 14's sixteenth channel appears only
                // inside this label.
                preArr[201].Ch = "G5, C12, G14/C16";
                preArr[201].Freq = new decimal(601.7);
                preArr[202].Ch = "G1, C12";
                preArr[202].Freq = new decimal(601.8);
                preArr[203].Ch = "G4, C12";
                preArr[203].Freq = new decimal(601.825);
                preArr[204].Ch = "G3, C12";
                preArr[204].Freq = new decimal(601.9);
                // G17 has only three channels, at 542.0, 572.0 and 602.0. They are 30 apart and
                // span the band nearly end to end.
                preArr[205].Ch = "G17, C3";
                preArr[205].Freq = new decimal(602.0);
                // This last entry sits 27 steps above G17 C3, since 0.675 / 0.025 = 27. It also
                // equals UpperRangeLimit, so the table's final slot and the band's top edge have
                // to move together.
                preArr[206].Ch = "G8, C12";
                preArr[206].Freq = new decimal(602.675);

                // Runs once, only after slots 1 to 206 are all set. The limits, step and bandwidth
                // already hold this model's values at this point.
                NJ4.LoadPresets(preArr);
            }
            // add receives NJ4 by ref, so it may reassign this local. Setting it to null
            // afterwards only drops this method's own reference. It cannot touch anything add
            // kept, because a ref parameter cannot be stored beyond the call.
            Program.PresetModels.add(ref NJ4);
            // Nothing after this line reads NJ4, so the method ends with no local reference to the
            // system it built.
            NJ4 = null;
        }
    }
}
