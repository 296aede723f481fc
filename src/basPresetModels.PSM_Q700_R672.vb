' Each public sub builds one prebuilt equipment model and appends it to PresetModels. The subs
' share the FreqPresets array: each one reallocates it, fills entries from index 1 upward with a
' frequency and a channel label, creates a clsSystem with range limits and descriptive fields,
' calls LoadPresets, marks the model prebuilt and adds it. The entries come from one of three
' sources: typed tables, a 0.025-step grid numbered by position, or integer channel codes
' multiplied by 0.075. ReDim without Preserve throws away the previous contents of the shared
' array, so the subs must run one at a time. Each sub must also finish its fill before its own
' LoadPresets call.
Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Holds 32 typed presets in two groups of 16, labelled 0–9 then A–F. Group 1 rises through the
    ''' band. Group 2 starts at the top (829.7) and falls to the bottom (800.375). The two limit
    ''' constants equal the lowest table value (entry 32) and the highest (entry 17), so every
    ''' preset lies inside the range.
    ''' </summary>
    Public Sub PSM700_800()
        '800MHz Preset Models for PSM-700(Made by: Shure)Range: 800MHz=MN

        Dim Preset As clsSystem
        Dim Freq As Single
        Const LowerLimit As Single = 800.375F
        Const UpperLimit As Single = 829.7F

        ' ReDim(32) gives indices 0 to 32, and only 1 to 32 are filled. Element 0 keeps its
        ' default value, and any entries from the model built before are discarded.
        ReDim FreqPresets(32)
        Preset = New clsSystem

        ' Entries are stored in channel-label order, not frequency order. Code that needs sorted
        ' frequencies cannot rely on array position.
        FreqPresets(1).Freq = 800.6
        FreqPresets(1).Ch = "Grp 1, Ch 0"

        FreqPresets(2).Freq = 801.1
        FreqPresets(2).Ch = "Grp 1, Ch 1"

        FreqPresets(3).Freq = 802.325
        FreqPresets(3).Ch = "Grp 1, Ch 2"

        FreqPresets(4).Freq = 805.05
        FreqPresets(4).Ch = "Grp 1, Ch 3"

        FreqPresets(5).Freq = 808.6
        FreqPresets(5).Ch = "Grp 1, Ch 4"

        FreqPresets(6).Freq = 810.55
        FreqPresets(6).Ch = "Grp 1, Ch 5"

        FreqPresets(7).Freq = 811.6
        FreqPresets(7).Ch = "Grp 1, Ch 6"

        FreqPresets(8).Freq = 813.3
        FreqPresets(8).Ch = "Grp 1, Ch 7"

        FreqPresets(9).Freq = 813.8
        FreqPresets(9).Ch = "Grp 1, Ch 8"

        FreqPresets(10).Freq = 815.425
        FreqPresets(10).Ch = "Grp 1, Ch 9"

        FreqPresets(11).Freq = 822.875
        FreqPresets(11).Ch = "Grp 1, Ch A"

        FreqPresets(12).Freq = 823.475
        FreqPresets(12).Ch = "Grp 1, Ch B"

        FreqPresets(13).Freq = 824.625
        FreqPresets(13).Ch = "Grp 1, Ch C"

        FreqPresets(14).Freq = 827.7
        FreqPresets(14).Ch = "Grp 1, Ch D"

        FreqPresets(15).Freq = 828.775
        FreqPresets(15).Ch = "Grp 1, Ch E"

        FreqPresets(16).Freq = 829.175
        FreqPresets(16).Ch = "Grp 1, Ch F"

        ' This first Group 2 entry equals UpperLimit. From here each later entry is lower than the
        ' one before.
        FreqPresets(17).Freq = 829.7
        FreqPresets(17).Ch = "Grp 2, Ch 0"

        FreqPresets(18).Freq = 828.725
        FreqPresets(18).Ch = "Grp 2, Ch 1"

        FreqPresets(19).Freq = 827.5
        FreqPresets(19).Ch = "Grp 2, Ch 2"

        FreqPresets(20).Freq = 826.825
        FreqPresets(20).Ch = "Grp 2, Ch 3"

        FreqPresets(21).Freq = 824.425
        FreqPresets(21).Ch = "Grp 2, Ch 4"

        FreqPresets(22).Freq = 823.35
        FreqPresets(22).Ch = "Grp 2, Ch 5"

        FreqPresets(23).Freq = 822.75
        FreqPresets(23).Ch = "Grp 2, Ch 6"

        FreqPresets(24).Freq = 821.7
        FreqPresets(24).Ch = "Grp 2, Ch 7"

        FreqPresets(25).Freq = 814.25
        FreqPresets(25).Ch = "Grp 2, Ch 8"

        FreqPresets(26).Freq = 812.725
        FreqPresets(26).Ch = "Grp 2, Ch 9"

        FreqPresets(27).Freq = 812.15
        FreqPresets(27).Ch = "Grp 2, Ch A"

        FreqPresets(28).Freq = 809.775
        FreqPresets(28).Ch = "Grp 2, Ch B"

        FreqPresets(29).Freq = 808.95
        FreqPresets(29).Ch = "Grp 2, Ch C"

        FreqPresets(30).Freq = 803.35
        FreqPresets(30).Ch = "Grp 2, Ch D"

        FreqPresets(31).Freq = 802.925
        FreqPresets(31).Ch = "Grp 2, Ch E"

        FreqPresets(32).Freq = 800.375
        FreqPresets(32).Ch = "Grp 2, Ch F"

        ' The table is fully written before LoadPresets is called, and the range limits and step
        ' are set before it. The model is added to PresetModels only after it is flagged.
        With Preset
            .LowerRangeLimit = LowerLimit
            .UpperRangeLimit = UpperLimit
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-700"
            .Range = "800 MHz (MN)"
            .FreqStep = 0.005
            ' A fixed literal, so this model gets the same Guid on every run.
            .Guid = New Guid("{EDFF3030-EC9D-4c9f-9EE9-81FD0F72C7C2}")
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(Preset)
        End With

        ' Clears only the local variable. The object added above is still held by PresetModels.
        Preset = Nothing

    End Sub

    ''' <summary>
    ''' Eight presets labelled "1" to "8" in ascending order. The first and last entries are exactly
    ''' LowerLimit and UpperLimit.
    ''' </summary>
    Public Sub PSM200()
        '500MHz Preset Models for PSM-200(Made by: Shure)Range: 500MHz

        Dim Preset As clsSystem
        Dim Freq As Single
        Const LowerLimit As Single = 518.75
        Const UpperLimit As Single = 553.25

        ' Indices 1 to 8 are written. Index 0 is left at its default.
        ReDim FreqPresets(8)
        Preset = New clsSystem

        FreqPresets(1).Freq = 518.75
        FreqPresets(1).Ch = "1"

        FreqPresets(2).Freq = 524.875
        FreqPresets(2).Ch = "2"

        FreqPresets(3).Freq = 525.625
        FreqPresets(3).Ch = "3"

        FreqPresets(4).Freq = 534.375
        FreqPresets(4).Ch = "4"

        FreqPresets(5).Freq = 536.875
        FreqPresets(5).Ch = "5"

        FreqPresets(6).Freq = 538.5
        FreqPresets(6).Ch = "6"

        FreqPresets(7).Freq = 551
        FreqPresets(7).Ch = "7"

        FreqPresets(8).Freq = 553.25
        FreqPresets(8).Ch = "8"

        With Preset
            .LowerRangeLimit = LowerLimit
            .UpperRangeLimit = UpperLimit
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-200"
            .Range = "500 MHz"
            .FreqStep = 0.005
            .Guid = New Guid("{EA356ED5-EE89-4676-8617-C6CD814C59AB}")
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(Preset)
        End With

        Preset = Nothing

    End Sub

    ''' <summary>
    ''' The table holds 16 entries labelled 0–9 and A–F, in ascending frequency. Entry 1 (722.325)
    ''' and entry 16 (745.675) match the two limit constants.
    ''' </summary>
    Public Sub PSM400()
        '722-746 MHz(HF Band) Preset models for PSM-400(Made By: Shure)
        '15 Selectable Frequencies. Outside of the U.S. these may vary depending on the national regulations.

        Dim Preset As clsSystem
        Dim Freq As Single
        Const LowerLimit As Single = 722.325
        Const UpperLimit As Single = 745.675

        ReDim FreqPresets(16)
        Preset = New clsSystem

        FreqPresets(1).Freq = 722.325
        FreqPresets(1).Ch = "0"

        FreqPresets(2).Freq = 723.1
        FreqPresets(2).Ch = "1"

        FreqPresets(3).Freq = 724.5
        FreqPresets(3).Ch = "2"

        FreqPresets(4).Freq = 725.55
        FreqPresets(4).Ch = "3"

        FreqPresets(5).Freq = 726.125
        FreqPresets(5).Ch = "4"

        FreqPresets(6).Freq = 728.45
        FreqPresets(6).Ch = "5"

        FreqPresets(7).Freq = 730.45
        FreqPresets(7).Ch = "6"

        FreqPresets(8).Freq = 731.525
        FreqPresets(8).Ch = "7"

        FreqPresets(9).Freq = 734.175
        FreqPresets(9).Ch = "8"

        FreqPresets(10).Freq = 738.225
        FreqPresets(10).Ch = "9"

        FreqPresets(11).Freq = 739.625
        FreqPresets(11).Ch = "A"

        FreqPresets(12).Freq = 740.35
        FreqPresets(12).Ch = "B"

        FreqPresets(13).Freq = 741.6
        FreqPresets(13).Ch = "C"

        FreqPresets(14).Freq = 743.225
        FreqPresets(14).Ch = "D"

        FreqPresets(15).Freq = 744.275
        FreqPresets(15).Ch = "E"

        FreqPresets(16).Freq = 745.675
        FreqPresets(16).Ch = "F"

        With Preset
            .LowerRangeLimit = LowerLimit
            .UpperRangeLimit = UpperLimit
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-400"
            .Range = "HF"
            .FreqStep = 0.005
            .Guid = New Guid("{716C8470-06DE-4a25-8B2E-3893EECF982F}")
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(Preset)
        End With

        Preset = Nothing

    End Sub

    ''' <summary>
    ''' The 16 presets here are not in frequency order. Labels 0–3 jump across the band, and 4–9 and
    ''' A–F then repeat a similar pattern. The lowest value, 944.125, is label "A" (entry 11). The
    ''' highest, 951.875, is label "9" (entry 10). Those two values are the limits.
    ''' </summary>
    Public Sub PSM400_X1()
        '944-952 MHz(X1 Band) Preset models for PSM-400(Made By: Shure)
        '15 Selectable Frequencies. Outside of the U.S. these may vary depending on the national regulations.

        Dim Preset As clsSystem
        Dim Freq As Single
        Const LowerLimit As Single = 944.125
        Const UpperLimit As Single = 951.875

        ' Sized for 16 entries at indices 1 to 16, the same as the table above.
        ReDim FreqPresets(16)
        Preset = New clsSystem

        FreqPresets(1).Freq = 944.2
        FreqPresets(1).Ch = "0"

        FreqPresets(2).Freq = 947.25
        FreqPresets(2).Ch = "1"

        FreqPresets(3).Freq = 949.475
        FreqPresets(3).Ch = "2"

        FreqPresets(4).Freq = 951
        FreqPresets(4).Ch = "3"

        FreqPresets(5).Freq = 944.225
        FreqPresets(5).Ch = "4"

        FreqPresets(6).Freq = 945.075
        FreqPresets(6).Ch = "5"

        FreqPresets(7).Freq = 947.2
        FreqPresets(7).Ch = "6"

        FreqPresets(8).Freq = 948.9
        FreqPresets(8).Ch = "7"

        FreqPresets(9).Freq = 951.025
        FreqPresets(9).Ch = "8"

        FreqPresets(10).Freq = 951.875
        FreqPresets(10).Ch = "9"

        ' This entry, not entry 1, sets the lower end of the range.
        FreqPresets(11).Freq = 944.125
        FreqPresets(11).Ch = "A"

        FreqPresets(12).Freq = 944.975
        FreqPresets(12).Ch = "B"

        FreqPresets(13).Freq = 947.1
        FreqPresets(13).Ch = "C"

        FreqPresets(14).Freq = 948.8
        FreqPresets(14).Ch = "D"

        FreqPresets(15).Freq = 950.925
        FreqPresets(15).Ch = "E"

        FreqPresets(16).Freq = 951.775
        FreqPresets(16).Ch = "F"

        With Preset
            .LowerRangeLimit = LowerLimit
            .UpperRangeLimit = UpperLimit
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-400"
            .Range = "X1"
            .Guid = New Guid("{64CBFD32-3E8D-417f-A975-FEFA37C0A23E}")
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(Preset)
        End With

        Preset = Nothing

    End Sub

    ''' <summary>
    ''' Ten presets with two per H-prefixed label, suffixed -A and -B. Order is by label, not
    ''' frequency: HA-B (632.55) is higher than HB-A (629.975). HA-A (626.475) is the lowest entry
    ''' and HE-B (656.5) the highest, and they match the limits.
    ''' </summary>
    Public Sub PSM600()
        '626-656 MHz (HA-HE Band) Preset models for PSM-600 (Made by Shure)
        '10 channels with two frequencies each. A and B designations denote two different groups of 5 channels.

        Dim Preset As clsSystem
        Dim Freq As Single
        Const LowerLimit As Single = 626.475
        Const UpperLimit As Single = 656.5

        ' Ten entries at indices 1 to 10.
        ReDim FreqPresets(10)
        Preset = New clsSystem

        FreqPresets(1).Freq = 626.475
        FreqPresets(1).Ch = "HA-A"

        FreqPresets(2).Freq = 632.55
        FreqPresets(2).Ch = "HA-B"

        FreqPresets(3).Freq = 629.975
        FreqPresets(3).Ch = "HB-A"

        FreqPresets(4).Freq = 634.775
        FreqPresets(4).Ch = "HB-B"

        FreqPresets(5).Freq = 642.275
        FreqPresets(5).Ch = "HC-A"

        FreqPresets(6).Freq = 646.5
        FreqPresets(6).Ch = "HC-B"

        FreqPresets(7).Freq = 647.525
        FreqPresets(7).Ch = "HD-A"

        FreqPresets(8).Freq = 653.375
        FreqPresets(8).Ch = "HD-B"

        FreqPresets(9).Freq = 655.25
        FreqPresets(9).Ch = "HE-A"

        FreqPresets(10).Freq = 656.5
        FreqPresets(10).Ch = "HE-B"

        With Preset
            .LowerRangeLimit = LowerLimit
            .UpperRangeLimit = UpperLimit
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-600"
            .Range = "HA-HE"
            .FreqStep = 0.005
            .Guid = New Guid("{26CA2EEA-24EE-4f44-8B1F-75066F3D6303}")
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(Preset)
        End With

        Preset = Nothing

    End Sub

    ''' <summary>
    ''' Generates every 0.025 step from 470.025 up to 500 instead of using a typed table. Each
    ''' channel label is its 1-based position.
    ''' </summary>
    Public Sub Q700_4()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 4
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 470.025
        UpLimit = 500
        Step_V = 0.025

        ' Example: (500 − 470.025) / 0.025 = 1199, plus 1 gives 1200, so both end frequencies
        ' become presets. Neither 470.025 nor 0.025 is exact as a Single, so the quotient lands
        ' near 1199 rather than on it. The implicit Single-to-Integer conversion rounds to the
        ' nearest whole number, which absorbs that error.
        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        ' The upper bound equals MaxIndex, so the loop writes indices 1 to MaxIndex and leaves 0
        ' untouched.
        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Each frequency comes straight from the index, not from adding the step to the
            ' previous value, so Single rounding error does not build up. Index 1 gives 470.025
            ' and index 1200 gives 470.025 + 1199 × 0.025 = 500.0, which is UpLimit.
            Freq = LowLimit + ((Index - 1) * Step_V)
            ' The label is the integer position, 1 to 1200, unlike the text labels in the typed
            ' tables.
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "04"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{8e1b87f7-7666-4c83-9e10-da13d782b536}")

        ' Called only after the whole grid is written and the limits and step are set.
        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' The same grid as band 4, shifted up 30: 1200 channels from 500.025 to 530.0.
    ''' </summary>
    Public Sub Q700_5()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 5
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 500.025
        UpLimit = 530
        Step_V = 0.025

        ' Gives 1200 as in band 4, because the span is again 29.975 wide at a 0.025 step.
        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1 gives 500.025 and index 1200 gives 530.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "05"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{7ac459c5-eff2-41e7-9d58-d4c792bfbd65}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 530.025 to 560.0, built the same way as bands 4 and 5.
    ''' </summary>
    Public Sub Q700_6()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 6
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 530.025
        UpLimit = 560
        Step_V = 0.025

        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1200 gives 530.025 + 29.975 = 560.0, which is UpLimit.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "06"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{5BEC5E77-638F-4f83-9052-CE4C5B7DF96C}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 560.025 to 590.0.
    ''' </summary>
    Public Sub Q700_7()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 7
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 560.025
        UpLimit = 590
        Step_V = 0.025

        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1200 gives 560.025 + 29.975 = 590.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "07"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{18a13655-d497-41df-a55f-6f651ff2fe8e}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' Covers 590.025 to 620 at 0.025 but leaves out one block of channel numbers, so channel
    ''' labels and array indices stop matching partway through.
    ''' </summary>
    Public Sub Q700_8()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 8
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        Dim Channel_Temp As Integer

        ' channel is from 1-720 and 961-1120
        LowLimit = 590.025
        UpLimit = 620
        Step_V = 0.025
        Channel_Temp = 0

        ' Unlike the other bands, no 1 is added: 1199 − 6/0.025 = 1199 − 240 = 959. This equals
        ' the 719 channels before the jump plus the 240 channels from 961 to 1200. The result is
        ' rounded to an Integer as in the other bands.
        MaxIndex = (((UpLimit - LowLimit) / Step_V)) - (6 / Step_V)
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)


            ' Channel_Temp counts separately from Index so that it can jump while Index keeps
            ' running from 1 to 959.
            Channel_Temp = Channel_Temp + 1
            ' On iteration 720 the counter reaches 720 and is moved to 961, so channels 720
            ' through 960 are never produced. Channel 720 itself is skipped as well.
            If Channel_Temp = 720 Then
                Channel_Temp = 961
            End If


            ' The frequency comes from the channel number, not the index, so the jump leaves a gap
            ' in frequency. Channel 719 is 590.025 + 718 × 0.025 = 607.975, channel 961 is
            ' 614.025, and channel 1200 is 620.0. Values 608.0 through 614.0 have no entry.
            Freq = LowLimit + ((Channel_Temp - 1) * Step_V)
            ' After the jump the label is larger than the index: index 720 holds channel 961 and
            ' index 959 holds channel 1200.
            FreqPresets(Index).Ch = Channel_Temp
            FreqPresets(Index).Freq = Freq


        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "08"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{D6D7C4D2-4D28-4779-ABF7-F88AC7081F1F}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 620.025 to 650.0, with no skipped block.
    ''' </summary>
    Public Sub Q700_9()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 9
        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 620.025
        UpLimit = 650
        Step_V = 0.025

        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1200 gives 620.025 + 29.975 = 650.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "09"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{4CEBD13A-D2C2-4e5d-ACBA-AA81CF680C2C}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 650.025 to 680.0.
    ''' </summary>
    Public Sub Q700_10()


        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 10

        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single
        LowLimit = 650.025
        UpLimit = 680
        Step_V = 0.025

        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1 gives 650.025 and index 1200 gives 680.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "10"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{b3d10d5e-ff4e-44f4-8aa0-85882a76a52e}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 680.025 to 710.0.
    ''' </summary>
    Public Sub Q700_11()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 11

        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single

        LowLimit = 680.025
        UpLimit = 710
        Step_V = 0.025
        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1200 gives 680.025 + 29.975 = 710.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "11"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{9B683016-3946-4312-B220-E6C213D30549}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' A grid of 1200 channels from 710.025 to 740.0, the highest of the generated 30-wide bands
    ''' here.
    ''' </summary>
    Public Sub Q700_12()

        'Preset Models for Vega Q700(Made by Vega-Q-Models): Band 12

        Dim sys As clsSystem
        Dim Index, MaxIndex As Integer
        Dim Freq, LowLimit, UpLimit As Single
        Dim Step_V As Single

        LowLimit = 710.025
        UpLimit = 740
        Step_V = 0.025
        MaxIndex = ((UpLimit - LowLimit) / Step_V) + 1
        ReDim FreqPresets(MaxIndex) 'number of channel = (UpLimit - LowLimit)/ Step

        sys = New clsSystem
        sys.LowerRangeLimit = LowLimit
        sys.UpperRangeLimit = UpLimit

        For Index = 1 To FreqPresets.GetUpperBound(0)
            ' Index 1200 gives 710.025 + 29.975 = 740.0.
            Freq = LowLimit + ((Index - 1) * Step_V)
            FreqPresets(Index).Ch = Index
            FreqPresets(Index).Freq = Freq
        Next
        sys.Bandwidth = 0.399
        sys.Make = "Vega"
        sys.Model = "Q700"
        sys.Range = "12"
        sys.FreqStep = Step_V
        sys.Guid = New Guid("{C480822B-B824-455d-9BE7-812EC9511406}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds presets from integer channel codes times 0.075. Code 6826 (511.95) is only the lower
    ''' limit and gets no entry. Codes 6827 to 7355 each become a preset.
    ''' </summary>
    Public Sub R672_S1()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S1

        IntMinn = 6826
        IntMaxx = 7355

        ' 7355 − 6826 = 529, so indices run 0 to 529 and the loop fills 529 entries.
        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        ' The loop starts at 1, so the first entry is (1 + 6826) × 0.075 = 512.025 and the last is
        ' 7355 × 0.075 = 551.625.
        For Ctr = 1 To UBound(FreqPresets)
            ' Each value is a fresh product of an integer code, so rounding error does not build
            ' up. Only Freq is written, and Ch keeps its default value.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        ' The limits use the same 0.075 multiplier, so the upper limit matches the last preset
        ' exactly. The lower limit sits one step below the first preset.
        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S1"
        sys.Guid = New Guid("{38A24E2B-290D-46d6-A9A7-922B0ED17C49}")

        ' Called after the array is filled and the limits are set, as in the other subs.
        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 7360 to 7893 give 534 entries, from 552.0 to 591.975, with a lower limit of 551.925.
    ''' Codes 7356 to 7359 fall between S1's last entry and this first entry and appear in neither
    ''' model.
    ''' </summary>
    Public Sub R672_S2()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S2

        IntMinn = 7359
        IntMaxx = 7893

        ' 7893 − 7359 = 534 entries at indices 1 to 534.
        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 1 gives 7360 × 0.075 = 552.0, and Ctr 534 gives 7893 × 0.075 = 591.975.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S2"
        sys.Guid = New Guid("{8A0842AD-BDD9-4563-AFF0-401F28A3861F}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 7894 to 8425 give 532 entries, from 592.05 to 631.875. Code 7893 is the lower limit
    ''' here and the last entry of S2, so it is not duplicated across the two models.
    ''' </summary>
    Public Sub R672_S3()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S3

        IntMinn = 7893
        IntMaxx = 8425

        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 532 gives 8425 × 0.075 = 631.875, which is the upper limit.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S3"
        sys.Guid = New Guid("{1370E082-853A-4df8-A4D4-28280E37841F}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 8427 to 8960 give 534 entries, from 632.025 to 672.0. Code 8426 (631.95) is only this
    ''' model's lower limit, so it is in no model's preset list.
    ''' </summary>
    Public Sub R672_S4()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S4

        IntMinn = 8426
        IntMaxx = 8960

        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 1 gives 8427 × 0.075 = 632.025, and Ctr 534 gives 8960 × 0.075 = 672.0.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S4"
        sys.Guid = New Guid("{9E9F4C68-7E1E-4095-ADAC-655A53A906EB}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 8961 to 9493 give 533 entries, from 672.075 to 711.975. Code 8960 is S4's last entry
    ''' and serves here only as the lower limit.
    ''' </summary>
    Public Sub R672_S5()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S5

        IntMinn = 8960
        IntMaxx = 9493

        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 533 gives 9493 × 0.075 = 711.975.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S5"
        sys.Guid = New Guid("{222B3404-4E66-4928-8EF0-570F699A1F71}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 9494 to 10026 give 533 entries, from 712.05 to 751.95. Code 9493 is S5's last entry
    ''' and only this model's lower limit.
    ''' </summary>
    Public Sub R672_S6()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S6

        IntMinn = 9493
        IntMaxx = 10026

        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 1 gives 9494 × 0.075 = 712.05, and Ctr 533 gives 10026 × 0.075 = 751.95.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S6"
        sys.Guid = New Guid("{43A9727A-9C16-4d0c-BDBF-105E0A463154}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

    ''' <summary>
    ''' Codes 10027 to 10559 give 533 entries, from 752.025 to 791.925. Code 10026 is S6's last
    ''' entry and only this model's lower limit.
    ''' </summary>
    Public Sub R672_S7()

        Dim Ctr As Integer
        Dim Indx, Cnt As Integer
        Dim IntMinn, IntMaxx As Integer
        Dim sys As clsSystem

        'Preset Models for Vega R-672(Made by Vega): Range:S7

        IntMinn = 10026
        IntMaxx = 10559

        ReDim FreqPresets(IntMaxx - IntMinn)
        sys = New clsSystem

        For Ctr = 1 To UBound(FreqPresets)
            ' Ctr 533 gives 10559 × 0.075 = 791.925, equal to the upper limit set below.
            FreqPresets(Ctr).Freq = (Ctr + IntMinn) * 0.075
        Next

        sys.LowerRangeLimit = (IntMinn * 0.075)
        sys.UpperRangeLimit = (IntMaxx * 0.075)

        sys.Make = "Vega"
        sys.Model = "R-672"
        sys.Range = "S7"
        sys.Guid = New Guid("{286F3415-17A0-4d08-B4AD-BBDE301B6ADB}")

        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.add(sys)

        sys = Nothing
    End Sub

End Module
End Namespace
