' Registers HME equipment models in the shared PresetModels collection, with one clsSystem per
' Sub. Each Sub fills the module-level FreqPresets array from index 1 upward and leaves index 0
' unused. It then calls LoadPresets on a new clsSystem, sets the make, model, range label, color,
' step and limits, and adds the instance with a fixed Guid and IsPrebuilt set. Every Sub re-sizes
' the shared FreqPresets with ReDim, so its contents belong only to the Sub now running, and that
' Sub must finish filling it before its own LoadPresets call. The Pro 850 bands come in pairs: a
' generated list of every 0.025 step across the band, and a "Stock" Basic_Edition list of named
' channels within the same limits.
Namespace DRALAVIA
Partial Module basPresetModels

    'HM Electronics Pro 800 series models
    Public Sub HME_800_Stock()
        ' ReDim without Preserve discards whatever the previous Sub left in FreqPresets. The bound
        ' 42 gives indices 0 to 42, and only 1 to 42 are filled, matching the channel names U1
        ' through U42.
        ReDim FreqPresets(42)

        Dim thisGear As New clsSystem

        ' The channels are written out one by one because their spacing is irregular, so no single
        ' step formula would reproduce them. For example, U1 to U2 is 0.05 apart, but U2 to U3
        ' jumps 10.175.
        FreqPresets(1).Ch = "U1"
        FreqPresets(1).Freq = 457.5375
        FreqPresets(2).Ch = "U2"
        FreqPresets(2).Freq = 457.5875
        FreqPresets(3).Ch = "U3"
        FreqPresets(3).Freq = 467.7625
        FreqPresets(4).Ch = "U4"
        FreqPresets(4).Freq = 467.8125
        FreqPresets(5).Ch = "U5"
        FreqPresets(5).Freq = 467.9125
        FreqPresets(6).Ch = "U6"
        FreqPresets(6).Freq = 468.3625
        FreqPresets(7).Ch = "U7"
        FreqPresets(7).Freq = 468.4875
        FreqPresets(8).Ch = "U8"
        FreqPresets(8).Freq = 468.7625
        FreqPresets(9).Ch = "U9"
        FreqPresets(9).Freq = 468.8375
        FreqPresets(10).Ch = "U10"
        FreqPresets(10).Freq = 469.1375
        FreqPresets(11).Ch = "U11"
        FreqPresets(11).Freq = 469.4625
        FreqPresets(12).Ch = "U12"
        FreqPresets(12).Freq = 469.6375
        FreqPresets(13).Ch = "U13"
        FreqPresets(13).Freq = 469.6625
        FreqPresets(14).Ch = "U14"
        FreqPresets(14).Freq = 469.8875
        FreqPresets(15).Ch = "U15"
        FreqPresets(15).Freq = 470.05
        FreqPresets(16).Ch = "U16"
        FreqPresets(16).Freq = 470.1
        FreqPresets(17).Ch = "U17"
        FreqPresets(17).Freq = 476.05
        FreqPresets(18).Ch = "U18"
        FreqPresets(18).Freq = 476.1
        FreqPresets(19).Ch = "U19"
        FreqPresets(19).Freq = 491.8
        FreqPresets(20).Ch = "U20"
        FreqPresets(20).Freq = 491.85
        FreqPresets(21).Ch = "U21"
        FreqPresets(21).Freq = 491.95
        FreqPresets(22).Ch = "U22"
        FreqPresets(22).Freq = 492.4
        FreqPresets(23).Ch = "U23"
        FreqPresets(23).Freq = 492.525
        FreqPresets(24).Ch = "U24"
        FreqPresets(24).Freq = 492.8
        FreqPresets(25).Ch = "U25"
        FreqPresets(25).Freq = 492.875
        FreqPresets(26).Ch = "U26"
        FreqPresets(26).Freq = 493.175
        FreqPresets(27).Ch = "U27"
        FreqPresets(27).Freq = 493.5
        FreqPresets(28).Ch = "U28"
        FreqPresets(28).Freq = 493.675
        FreqPresets(29).Ch = "U29"
        FreqPresets(29).Freq = 493.7
        FreqPresets(30).Ch = "U30"
        FreqPresets(30).Freq = 493.925
        ' U31 to U42 repeat the U19 to U30 pattern shifted up by exactly 6, e.g. 491.8 becomes
        ' 497.8 and 493.925 becomes 499.925.
        FreqPresets(31).Ch = "U31"
        FreqPresets(31).Freq = 497.8
        FreqPresets(32).Ch = "U32"
        FreqPresets(32).Freq = 497.85
        FreqPresets(33).Ch = "U33"
        FreqPresets(33).Freq = 497.95
        FreqPresets(34).Ch = "U34"
        FreqPresets(34).Freq = 498.4
        FreqPresets(35).Ch = "U35"
        FreqPresets(35).Freq = 498.525
        FreqPresets(36).Ch = "U36"
        FreqPresets(36).Freq = 498.8
        FreqPresets(37).Ch = "U37"
        FreqPresets(37).Freq = 498.875
        FreqPresets(38).Ch = "U38"
        FreqPresets(38).Freq = 499.175
        FreqPresets(39).Ch = "U39"
        FreqPresets(39).Freq = 499.5
        FreqPresets(40).Ch = "U40"
        FreqPresets(40).Freq = 499.675
        FreqPresets(41).Ch = "U41"
        FreqPresets(41).Freq = 499.7
        FreqPresets(42).Ch = "U42"
        FreqPresets(42).Freq = 499.925

        ' All U-channel frequencies, from 457.5375 to 499.925, lie inside these 450 to 500 limits.
        thisGear.LowerRangeLimit = 450
        thisGear.UpperRangeLimit = 500
        ' Bandwidth and IM3, IM5 and IM7 are assigned only in this Sub. The Pro 850 Subs leave
        ' them at whatever a new clsSystem starts with.
        thisGear.Bandwidth = 0.0249
        thisGear.IM3 = 0.02
        thisGear.IM5 = 0.01
        thisGear.IM7 = 0.005
        thisGear.Make = "HME"
        thisGear.Model = "800"
        thisGear.Range = "Stock"
        ' Every listed frequency is a whole multiple of this 0.0005 step, e.g. 457.5375 is 915075
        ' × 0.0005.
        thisGear.FreqStep = 0.0005
        ' The Guid is a fixed literal, distinct from every other Guid in this module, so this
        ' model gets the same identifier on every call.
        thisGear.Guid = New Guid("12B48CE8-42AD-4618-A110-A57B52FA83C0")
        ' Here LoadPresets runs after the limits and descriptive fields are set, while the Pro 850
        ' Subs call it before setting them. What all the Subs share is that FreqPresets is
        ' completely filled first.
        thisGear.LoadPresets()

        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        ' Clears only the local variable. The instance already handed to PresetModels.add is not
        ' affected.
        thisGear = Nothing

    End Sub
    ''' <summary>
    ''' Builds the full-band "1 TX" list by generating every 0.025 step from 488.0 to 505.975
    ''' instead of listing channels.
    ''' </summary>
    Public Sub HME_850_1()

        Dim thisGear As New clsSystem

        ' Under VB declaration rules, As Single applies to intLoLimit, intHiLimit and sngStep
        ' alike, so despite the int prefix all three hold fractional values. Only i is an Integer.
        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 488.0
        intHiLimit = 505.975
        sngStep = 0.025

        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ' The bound is (505.975 - 488) / 0.025 + 1 = 719 + 1 = 720, giving indices 0 to 720. The
        ' +1 is needed because filling starts at index 1; without it, the top frequency would be
        ' dropped. The quotient is computed in Single and may land a hair off 719, but converting
        ' it to the array bound rounds to the nearest whole number, so it still yields 720.
        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            ' Each frequency is computed from the low limit by multiplication rather than by
            ' adding sngStep repeatedly, so rounding error does not build up along the list. For
            ' example, i = 1 gives 488.0 and i = 720 gives 488 + 719 × 0.025 = 505.975, the upper
            ' limit. No Ch name is assigned to these generated entries.
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        ' LoadPresets is called as soon as FreqPresets is filled, before Make, Model, Range, Color
        ' and FreqStep are set.
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "1 TX"
        ' This color matches the "1 TX Stock" entry in HME_850_1_Pre, and each later band pairs
        ' the same way (Black, Red, Orange, White).
        thisGear.Color = Color.Blue
        ' FreqStep comes from the same sngStep that generated the list, so the stored step and the
        ' preset spacing agree.
        thisGear.FreqStep = sngStep

        thisGear.Guid = New Guid("10D13ABA-88E7-4764-A608-FC5082F2ED71")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub
    ''' <summary>
    ''' Same procedure as HME_850_1 for the "2 TX" band from 506 to 523.975. The span is again
    ''' 17.975, so FreqPresets again gets indices 0 to 720.
    ''' </summary>
    Public Sub HME_850_2()

        Dim thisGear As New clsSystem

        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 506
        intHiLimit = 523.975
        sngStep = 0.025

        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "2 TX"
        thisGear.Color = Color.Black
        thisGear.FreqStep = sngStep

        thisGear.Guid = New Guid("07375FAC-F9D8-46a6-98B6-B42A3F3AF250")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Same procedure for the "4 TX" band from 542 to 559.975, which also spans 17.975 and so
    ''' yields 720 generated entries.
    ''' </summary>
    Public Sub HME_850_4()

        Dim thisGear As New clsSystem

        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 542
        intHiLimit = 559.975
        sngStep = 0.025

        'Channel Spacing: 0.025 MHz

        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "4 TX"
        thisGear.Color = Color.Red
        thisGear.FreqStep = sngStep


        thisGear.Guid = New Guid("83028A1D-D17B-42aa-8BEE-01110C54DA84")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Same procedure for the "9 RX" band from 632 to 649.975, which yields 720 entries.
    ''' </summary>
    Public Sub HME_850_9()

        Dim thisGear As New clsSystem

        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 632
        intHiLimit = 649.975
        sngStep = 0.025


        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "9 RX"
        thisGear.Color = Color.Orange
        thisGear.FreqStep = sngStep

        thisGear.Guid = New Guid("2DA29E2B-4789-4b08-BE4F-CC89E40FFC4D")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Same procedure for the "A RX" band from 650 to 667.975, which yields 720 entries.
    ''' </summary>
    Public Sub HME_850_A()

        Dim thisGear As New clsSystem

        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 650
        intHiLimit = 667.975
        sngStep = 0.025

        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "A RX"
        thisGear.Color = Color.White
        thisGear.FreqStep = sngStep


        thisGear.Guid = New Guid("E52BD4D8-E919-4ff9-8BED-117911B7C5C5")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Same procedure for the "C RX" band from 686 to 703.975, which yields 720 entries.
    ''' </summary>
    Public Sub HME_850_C()

        Dim thisGear As New clsSystem

        Dim intLoLimit, intHiLimit, sngStep As Single, i As Integer

        intLoLimit = 686
        intHiLimit = 703.975
        sngStep = 0.025


        thisGear.LowerRangeLimit = intLoLimit
        thisGear.UpperRangeLimit = intHiLimit

        ReDim FreqPresets(((intHiLimit - intLoLimit) / sngStep) + 1)
        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = intLoLimit + ((i - 1) * sngStep)
        Next i
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "C RX"
        thisGear.Color = Color.Yellow
        thisGear.FreqStep = sngStep


        thisGear.Guid = New Guid("B52B140D-E1E6-4ad6-BE68-AE58BD391F82")
        thisGear.IsPrebuilt = True
        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "1 TX Stock" set: twelve named channels in three groups of four, labelled P, S
    ''' and T, with Basic_Edition set. The limits and step match HME_850_1 but are assigned after
    ''' LoadPresets.
    ''' </summary>
    Public Sub HME_850_1_Pre()

        Dim thisGear As New clsSystem


        ReDim FreqPresets(12)
        ' The P channels sit at fixed offsets from the band's low limit, and the next two Subs
        ' reuse those offsets. For example, P1 is 488 + 2.25 = 490.25 here, 506 + 2.25 = 508.25 in
        ' HME_850_2_Pre, and 542 + 2.25 = 544.25 in HME_850_4_Pre.
        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 490.25
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 491.75
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 497.25
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 502.5

        ' The S group follows the same offset rule, so S1 is 488 + 2.5 here and 506 + 2.5 in the 2
        ' TX stock list.
        FreqPresets(5).Ch = "S1"
        FreqPresets(5).Freq = 490.5
        FreqPresets(6).Ch = "S2"
        FreqPresets(6).Freq = 496.25
        FreqPresets(7).Ch = "S3"
        FreqPresets(7).Freq = 497.75
        FreqPresets(8).Ch = "S4"
        FreqPresets(8).Freq = 503.25

        FreqPresets(9).Ch = "T1"
        FreqPresets(9).Freq = 491.25
        FreqPresets(10).Ch = "T2"
        FreqPresets(10).Freq = 496.5
        FreqPresets(11).Ch = "T3"
        FreqPresets(11).Freq = 502.25
        FreqPresets(12).Ch = "T4"
        FreqPresets(12).Freq = 503.75


        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "1 TX Stock"
        thisGear.Color = Color.Blue
        ' Every stock frequency falls on this 0.025 grid counted from 488.0, e.g. T4 at 503.75 is
        ' 488 + 630 × 0.025.
        thisGear.FreqStep = 0.025
        thisGear.LowerRangeLimit = 488.0
        thisGear.UpperRangeLimit = 505.975
        ' Basic_Edition is set only on the Stock variants, never on the generated full-band Subs.
        thisGear.Basic_Edition = True

        thisGear.Guid = New Guid("BB230CE8-A614-4718-AAB8-CF118C8EA02F")
        thisGear.IsPrebuilt = True

        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "2 TX Stock" set, which is the HME_850_1_Pre list shifted up by 18 to fit the 506
    ''' to 523.975 limits.
    ''' </summary>
    Public Sub HME_850_2_Pre()

        Dim thisGear As New clsSystem


        ReDim FreqPresets(12)
        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 508.25
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 509.75
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 515.25
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 520.5

        FreqPresets(5).Ch = "S1"
        FreqPresets(5).Freq = 508.5
        FreqPresets(6).Ch = "S2"
        FreqPresets(6).Freq = 514.25
        FreqPresets(7).Ch = "S3"
        FreqPresets(7).Freq = 515.75
        FreqPresets(8).Ch = "S4"
        FreqPresets(8).Freq = 521.25

        FreqPresets(9).Ch = "T1"
        FreqPresets(9).Freq = 509.25
        FreqPresets(10).Ch = "T2"
        FreqPresets(10).Freq = 514.5
        FreqPresets(11).Ch = "T3"
        FreqPresets(11).Freq = 520.25
        FreqPresets(12).Ch = "T4"
        FreqPresets(12).Freq = 521.75


        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "2 TX Stock"
        thisGear.Color = Color.Black
        thisGear.FreqStep = 0.025
        thisGear.LowerRangeLimit = 506
        thisGear.UpperRangeLimit = 523.975
        thisGear.Basic_Edition = True

        thisGear.Basic_Edition = True
        thisGear.Guid = New Guid("6227AE5D-EBB8-45e4-8590-3D37743031BD")
        thisGear.IsPrebuilt = True

        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "4 TX Stock" set, which is the HME_850_1_Pre list shifted up by 54 to fit the 542
    ''' to 559.975 limits.
    ''' </summary>
    Public Sub HME_850_4_Pre()

        Dim thisGear As New clsSystem


        ReDim FreqPresets(12)
        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 544.25
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 545.75
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 551.25
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 556.5

        FreqPresets(5).Ch = "S1"
        FreqPresets(5).Freq = 544.5
        FreqPresets(6).Ch = "S2"
        FreqPresets(6).Freq = 550.25
        FreqPresets(7).Ch = "S3"
        FreqPresets(7).Freq = 551.75
        FreqPresets(8).Ch = "S4"
        FreqPresets(8).Freq = 557.25

        FreqPresets(9).Ch = "T1"
        FreqPresets(9).Freq = 545.25
        FreqPresets(10).Ch = "T2"
        FreqPresets(10).Freq = 550.5
        FreqPresets(11).Ch = "T3"
        FreqPresets(11).Freq = 556.25
        FreqPresets(12).Ch = "T4"
        FreqPresets(12).Freq = 557.75


        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "4 TX Stock"
        thisGear.Color = Color.Red
        thisGear.FreqStep = 0.025
        thisGear.LowerRangeLimit = 542.0
        thisGear.UpperRangeLimit = 559.975
        thisGear.Basic_Edition = True

        thisGear.Guid = New Guid("5BD1B52F-DD2F-4dec-AE22-F715B3FBD82E")
        thisGear.IsPrebuilt = True

        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "9 RX Stock" set with thirty-six channels, twelve each in the P, S and T groups,
    ''' hence ReDim 36.
    ''' </summary>
    Public Sub HME_850_9_Pre()

        Dim thisGear As New clsSystem


        ReDim FreqPresets(36)
        ' Each S channel sits 0.125 below its P channel and each T channel 0.125 above it. For
        ' example, P1 is 633.375, S1 is 633.25 and T1 is 633.5, and the same holds through P12
        ' 648.625, S12 648.5 and T12 648.75.
        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 633.375
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 634.0
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 635.125
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 637.0
        FreqPresets(5).Ch = "P5"
        FreqPresets(5).Freq = 637.375
        FreqPresets(6).Ch = "P6"
        FreqPresets(6).Freq = 638.375
        FreqPresets(7).Ch = "P7"
        FreqPresets(7).Freq = 641.125
        FreqPresets(8).Ch = "P8"
        FreqPresets(8).Freq = 643.125
        FreqPresets(9).Ch = "P9"
        FreqPresets(9).Freq = 645.75
        FreqPresets(10).Ch = "P10"
        FreqPresets(10).Freq = 646.25
        FreqPresets(11).Ch = "P11"
        FreqPresets(11).Freq = 647.0
        FreqPresets(12).Ch = "P12"
        FreqPresets(12).Freq = 648.625

        FreqPresets(13).Ch = "S1"
        FreqPresets(13).Freq = 633.25
        FreqPresets(14).Ch = "S2"
        FreqPresets(14).Freq = 633.875
        FreqPresets(15).Ch = "S3"
        FreqPresets(15).Freq = 635.0
        FreqPresets(16).Ch = "S4"
        FreqPresets(16).Freq = 636.875
        FreqPresets(17).Ch = "S5"
        FreqPresets(17).Freq = 637.25
        FreqPresets(18).Ch = "S6"
        FreqPresets(18).Freq = 638.25
        FreqPresets(19).Ch = "S7"
        FreqPresets(19).Freq = 641.0
        FreqPresets(20).Ch = "S8"
        FreqPresets(20).Freq = 643.0
        FreqPresets(21).Ch = "S9"
        FreqPresets(21).Freq = 645.625
        FreqPresets(22).Ch = "S10"
        FreqPresets(22).Freq = 646.125
        FreqPresets(23).Ch = "S11"
        FreqPresets(23).Freq = 646.875
        FreqPresets(24).Ch = "S12"
        FreqPresets(24).Freq = 648.5

        FreqPresets(25).Ch = "T1"
        FreqPresets(25).Freq = 633.5
        FreqPresets(26).Ch = "T2"
        FreqPresets(26).Freq = 634.125
        FreqPresets(27).Ch = "T3"
        FreqPresets(27).Freq = 635.25
        FreqPresets(28).Ch = "T4"
        FreqPresets(28).Freq = 637.125
        FreqPresets(29).Ch = "T5"
        FreqPresets(29).Freq = 637.5
        FreqPresets(30).Ch = "T6"
        FreqPresets(30).Freq = 638.5
        FreqPresets(31).Ch = "T7"
        FreqPresets(31).Freq = 641.25
        FreqPresets(32).Ch = "T8"
        FreqPresets(32).Freq = 643.25
        FreqPresets(33).Ch = "T9"
        FreqPresets(33).Freq = 645.875
        FreqPresets(34).Ch = "T10"
        FreqPresets(34).Freq = 646.375
        FreqPresets(35).Ch = "T11"
        FreqPresets(35).Freq = 647.125
        FreqPresets(36).Ch = "T12"
        FreqPresets(36).Freq = 648.75

        ' LoadPresets again runs before the limits are assigned, so the stored limits play no part
        ' in filling FreqPresets.
        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "9 RX Stock"
        thisGear.Color = Color.Orange
        thisGear.FreqStep = 0.025
        thisGear.LowerRangeLimit = 632.0
        thisGear.UpperRangeLimit = 649.975
        thisGear.Basic_Edition = True

        thisGear.Guid = New Guid("9A3677EE-CFCF-421F-9CB8-25E4ABCD23BF")
        thisGear.IsPrebuilt = True

        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub
    ''' <summary>
    ''' Builds the "A RX Stock" set, which is the HME_850_9_Pre list shifted up by 18, e.g. P1
    ''' 633.375 becomes 651.375 and T12 648.75 becomes 666.75.
    ''' </summary>
    Public Sub HME_850_A_Pre()

        Dim thisGear As New clsSystem


        ReDim FreqPresets(36)

        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 651.375
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 652.0
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 653.125
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 655.0
        FreqPresets(5).Ch = "P5"
        FreqPresets(5).Freq = 655.375
        FreqPresets(6).Ch = "P6"
        FreqPresets(6).Freq = 656.375
        FreqPresets(7).Ch = "P7"
        FreqPresets(7).Freq = 659.125
        FreqPresets(8).Ch = "P8"
        FreqPresets(8).Freq = 661.125
        FreqPresets(9).Ch = "P9"
        FreqPresets(9).Freq = 663.75
        FreqPresets(10).Ch = "P10"
        FreqPresets(10).Freq = 664.25
        FreqPresets(11).Ch = "P11"
        FreqPresets(11).Freq = 665.0
        FreqPresets(12).Ch = "P12"
        FreqPresets(12).Freq = 666.625

        FreqPresets(13).Ch = "S1"
        FreqPresets(13).Freq = 651.25
        FreqPresets(14).Ch = "S2"
        FreqPresets(14).Freq = 651.875
        FreqPresets(15).Ch = "S3"
        FreqPresets(15).Freq = 653.0
        FreqPresets(16).Ch = "S4"
        FreqPresets(16).Freq = 654.875
        FreqPresets(17).Ch = "S5"
        FreqPresets(17).Freq = 655.25
        FreqPresets(18).Ch = "S6"
        FreqPresets(18).Freq = 656.25
        FreqPresets(19).Ch = "S7"
        FreqPresets(19).Freq = 659.0
        FreqPresets(20).Ch = "S8"
        FreqPresets(20).Freq = 661.0
        FreqPresets(21).Ch = "S9"
        FreqPresets(21).Freq = 663.625
        FreqPresets(22).Ch = "S10"
        FreqPresets(22).Freq = 664.125
        FreqPresets(23).Ch = "S11"
        FreqPresets(23).Freq = 664.875
        FreqPresets(24).Ch = "S12"
        FreqPresets(24).Freq = 666.5

        FreqPresets(25).Ch = "T1"
        FreqPresets(25).Freq = 651.5
        FreqPresets(26).Ch = "T2"
        FreqPresets(26).Freq = 652.125
        FreqPresets(27).Ch = "T3"
        FreqPresets(27).Freq = 653.25
        FreqPresets(28).Ch = "T4"
        FreqPresets(28).Freq = 655.125
        FreqPresets(29).Ch = "T5"
        FreqPresets(29).Freq = 655.5
        FreqPresets(30).Ch = "T6"
        FreqPresets(30).Freq = 656.5
        FreqPresets(31).Ch = "T7"
        FreqPresets(31).Freq = 659.25
        FreqPresets(32).Ch = "T8"
        FreqPresets(32).Freq = 661.25
        FreqPresets(33).Ch = "T9"
        FreqPresets(33).Freq = 663.875
        FreqPresets(34).Ch = "T10"
        FreqPresets(34).Freq = 664.375
        FreqPresets(35).Ch = "T11"
        FreqPresets(35).Freq = 665.125
        FreqPresets(36).Ch = "T12"
        FreqPresets(36).Freq = 666.75


        thisGear.LoadPresets()

        thisGear.Make = "HME"
        thisGear.Model = "Pro 850"
        thisGear.Range = "A RX Stock"
        thisGear.Color = Color.White
        thisGear.FreqStep = 0.025
        ' These limits equal the 9 RX Stock limits plus 18, matching the shift applied to every
        ' channel above.
        thisGear.LowerRangeLimit = 650.0
        thisGear.UpperRangeLimit = 667.975
        thisGear.Basic_Edition = True

        thisGear.Guid = New Guid("1199AE98-FEAC-4c71-903B-A0902A80B094")
        thisGear.IsPrebuilt = True

        PresetModels.add(thisGear)
        thisGear = Nothing

    End Sub


End Module
End Namespace
