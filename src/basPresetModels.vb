' Builds the catalog of prebuilt wireless-system models. Create_Preset_Models calls one builder
' sub per preset. Each builder fills the shared FreqPresets array with channel frequencies, sets
' make, model, range, step and a literal GUID on a new clsSystem, calls LoadPresets and adds the
' model to PresetModels. Every builder re-creates FreqPresets with ReDim, which throws away the
' previous model's entries, so each one must finish filling the array and call LoadPresets before
' the next builder runs. Most builders space channels evenly from a Single start, stop and step;
' the AT_3000 and AT_7000 builders use whole-number units divided by 10000, and the 548-698 DMS700
' builder skips a block in the middle.
Option Strict Off
Option Explicit On

Imports System.Math

Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Each builder reuses FreqPresets, so one has to complete before the next starts. The builders
    ''' shown here meet that by calling LoadPresets and PresetModels.add before they return.
    ''' </summary>
    Public Sub Create_Preset_Models()

        AKG_IVM4_IEM_500_530()
        AKG_IVM4_IEM_570_600()
        AKG_IVM4_IEM_790_820()
        AKG_IVM4_IEM_835_865()

        AKG_WMS4000_650_680()
        AKG_WMS4000_680_710()
        AKG_WMS4000_720_750()
        AKG_WMS4000_760_790()
        AKG_WMS4000_790_820()
        AKG_WMS4000_835_863()

        AKG_DMS700_548_698()
        AKG_DMS700_710_865()

        Evolution_A()
        Evolution_B()
        Evolution_C()

        Evolution_A_G2()
        Evolution_B_G2()
        Evolution_C_G2()
        Evolution_D_G2()
        Evolution_E_G2()
        Evolution_G_G2_IEM()

        Evolution_A_G3()
        Evolution_B_G3()
        Evolution_C_G3()
        Evolution_D_G3()
        Evolution_E_G3()
        Evolution_G_G3()

        Senn_2000_A()
        Senn_2000_B()
        Senn_2000_G()

        t3532_556_592()
        t3532_576_611()

        EV_RE1_A()
        EV_RE1_B()
        EV_RE1_C()
        EV_RE1_G()
        EV_RE1_F()

        Telex_SAFE1000_A()
        Telex_SAFE1000_B()
        Telex_SAFE1000_G()
        Telex_SAFE1000_F()

        EV_REV_C1()
        EV_REV_C2()
        EV_REV_C3()
        EV_REV_C5()

        Senn_506_530_A()
        Senn_506_530_B()

        Senn_560_584_A()
        Senn_560_584_B()

        Senn_572_596_A()

        Senn_584_608_A()
        Senn_584_608_B()

        Senn_638_662_A()
        Senn_638_662_B()

        Senn_614_638()
        Senn_674_697_A()
        Senn_674_697_B()

        Senn_722_746_A()
        Senn_722_746_B()

        Senn_3732_A()
        Senn_3732_B()
        Senn_3732_C()
        Senn_3732_D()
        Senn_3732_E()
        Senn_3732_F()
        Senn_3732_G()
        Senn_3732_H()
        Senn_3732_I()

        R672_S1()
        R672_S2()
        R672_S3()
        R672_S4()
        R672_S5()
        R672_S6()
        R672_S7()

        Q700_4()
        Q700_5()
        Q700_6()
        Q700_7()
        Q700_8()
        Q700_9()
        Q700_10()
        Q700_11()
        Q700_12()

        'TRPS
        BTR_80n_A_TX()
        BTR_80n_B_TX()
        BTR_80n_C_TX()
        BTR_80n_D_TX()
        BTR_80n_E_TX()
        BTR_80n_F_TX()
        BTR_80n_H_TX()
        BTR_80n_1_RX()
        BTR_80n_2_RX()
        BTR_80n_3_RX()
        BTR_80n_4_RX()
        BTR_80n_5_RX()
        BTR_80n_6_RX()

        BTR_800_A_TX()
        BTR_800_B_TX()
        BTR_800_C_TX()
        BTR_800_E_TX()
        BTR_800_F_TX()
        BTR_800_H_TX()
        BTR_800_1_RX()
        BTR_800_2_RX()
        BTR_800_3_RX()
        BTR_800_4_RX()
        BTR_800_6_RX()
        BTR_800_88_RX()

        'Only allow access to Telex BTR-1 presets if checkbox is checked.
        If PP.AllowBTR1 = True Then

            ' When AllowBTR1 is False none of these fourteen BTR_1 builders run, so their models
            ' are not added by this sub.
            BTR_1_F()
            BTR_1_H()
            BTR_1_A()
            BTR_1_B()
            BTR_1_C()
            BTR_1_D()
            BTR_1_E()
            BTR_1_1()
            BTR_1_2()
            BTR_1_3()
            BTR_1_4()
            BTR_1_5()
            BTR_1_6()
            BTR_1_7()

        End If

        HME_800_Range()
        HME_800_Stock()

        HME_850_1()
        HME_850_1_Pre()

        HME_850_2()
        HME_850_2_Pre()

        HME_850_4()
        HME_850_4_Pre()

        HME_850_9()
        HME_850_9_Pre()

        HME_850_A()
        HME_850_A_Pre()

        HME_850_C()
        HME_850_C_Pre()

        Lectro_185()
        Lectro_D4_Quad()
        Lectro_D4_Dual()

        Lectro_blk470()
        Lectro_blk19()
        Lectro_blk20()
        Lectro_blk21()
        Lectro_blk22()
        Lectro_blk23()
        Lectro_blk24()
        Lectro_blk25()
        Lectro_blk26()
        Lectro_blk27()
        Lectro_blk28()
        Lectro_blk29()
        Lectro_blk30()
        Lectro_blk944()

        Lectro_Tracking_blk470()
        Lectro_Tracking_blk19()
        Lectro_Tracking_blk20()
        Lectro_Tracking_blk21()
        Lectro_Tracking_blk22()
        Lectro_Tracking_blk23()
        Lectro_Tracking_blk24()
        Lectro_Tracking_blk25()
        Lectro_Tracking_blk26()
        Lectro_Tracking_blk27()
        Lectro_Tracking_blk28()
        Lectro_Tracking_blk29()
        Lectro_Tracking_blk30()
        Lectro_Tracking_blk944()

        Shure_UR_G1()
        Shure_UR_H4()
        Shure_UR_L3()
        Shure_UR_J5()
        Shure_UR_Q5()
        Shure_UR_Q9()
        Shure_UR_MA()
        Shure_UR_R9()
        Shure_UR_X1()

        Shure_UA()
        Shure_UB()

        Shure_J4()
        Shure_M4()

        Shure_UC_UA()
        Shure_UC_UB()

        Shure_ULX_J1_Groups()
        Shure_ULX_M1_Groups()
        Shure_ULX_G3_Groups()

        Shure_ULX_J1_All()
        Shure_ULX_M1_All()

        Shure_SLX_J3_Groups()
        Shure_SLX_L4_Groups()
        Shure_SLX_H5_Groups()
        Shure_SLX_P4_Groups()

        PSM200()
        PSM400()
        PSM400_X1()
        PSM600()

        PSM700_500()
        PSM700_600()
        PSM700_700()
        PSM700_800()

        Sony_64_65()
        Sony_66_67()
        Sony_68_69()

        Synth_5()

        Comtek_BST25()
        Comtek_BST216_Narrow()
        Comtek_BST216_Wide()

        AT_3000_C()
        AT_3000_D()

        AT_7000_728_740()
        AT_7000_944_952()

    End Sub

    ''' <summary>
    ''' Adds a model with make and model "Generic" and a Range of a single space. Unlike the
    ''' frequency builders, it fills no FreqPresets entries and never calls LoadPresets. Because the
    ''' GUID is a literal, this model has the same identifier on every run.
    ''' </summary>
    Public Sub Create_Generic_Model()
        Dim newModel As New clsSystem

        With newModel
            .Make = "Generic"
            .Model = "Generic"
            .Range = " "
            .IsPrebuilt = True
            .Basic_Edition = True
            Dim myGUID As New Guid("{1BB40DE0-3BCC-4fa2-8A5A-68777E55BFC4}")
            .Guid = myGUID
            PresetModels.add(newModel)
        End With
        ' Clearing the local variable does not undo the add; the model already handed to
        ' PresetModels stays there.
        newModel = Nothing
    End Sub

    ''' <summary>
    ''' Builds 500.1 to 529.9 in 0.025 steps. Bound: (529.9 - 500.1) / 0.025 + 1 = 1192 + 1 = 1193,
    ''' so entries 1 to 1193 hold 500.1, 500.125, ... 529.9, with both endpoints included.
    ''' </summary>
    Public Sub AKG_IVM4_IEM_500_530()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 500.1
        StopFreq = 529.9
        FreqStep = 0.025

        ' Round turns the Single quotient, which can miss a whole number by a tiny amount, into
        ' the exact channel count. ReDim without Preserve also discards whatever the previous
        ' builder left in the array.
        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            ' The loop starts at 1, so index 0 of FreqPresets is never written and UBound equals
            ' the number of channels.
            For i = 1 To UBound(FreqPresets)

                ' Each frequency comes from StartFreq plus index times step, not from adding the
                ' step again and again, so Single rounding error does not accumulate across the
                ' range.
                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            ' 0.399 is assigned in all four IVM4 builders and all four AT_M3 builders; the WMS4000
            ' and DMS700 builders assign no Bandwidth.
            .Bandwidth = 0.399
            .Make = "AKG"
            .Model = "IVM4 IEM"
            .Range = "500-530 MHz"
            .FreqStep = FreqStep

            ' A literal GUID gives this preset the same identifier on every run, and each builder
            ' in this module uses a different one.
            Dim myGUID As New Guid("{EA11D39B-0E92-40ef-B2E6-F3561D3C4880}")
            .Guid = myGUID

            ' Called only after FreqPresets holds this model's frequencies and the range limits
            ' and FreqStep are set on the model.
            .LoadPresets()
            .IsPrebuilt = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Same construction as the 500-530 builder, shifted to 570.1 through 599.9, again 1193
    ''' channels.
    ''' </summary>
    Public Sub AKG_IVM4_IEM_570_600()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 570.1
        StopFreq = 599.9
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "AKG"
            .Model = "IVM4 IEM"
            .Range = "570-600 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{B6EED72E-4235-4b10-A2C1-56F1CD099161}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 790.1 through 819.9 in 0.025 steps, 1193 channels, same pattern as the other IVM4 ranges.
    ''' </summary>
    Public Sub AKG_IVM4_IEM_790_820()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 790.1
        StopFreq = 819.9
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "AKG"
            .Model = "IVM4 IEM"
            .Range = "790-820 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{E671597A-86A8-41cc-AA6F-D647E199FA1E}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 835.1 through 864.9, 1193 channels; the Range text rounds the ends to 835-865.
    ''' </summary>
    Public Sub AKG_IVM4_IEM_835_865()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 835.1
        StopFreq = 864.9
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "AKG"
            .Model = "IVM4 IEM"
            .Range = "835-865 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{30945600-548A-437f-9FAA-ECD986EF96AD}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Unlike the IVM4 ranges, the WMS4000 ranges start and stop on whole values: (680 - 650) /
    ''' 0.025 + 1 = 1201 channels, from 650.000 through 680.000.
    ''' </summary>
    Public Sub AKG_WMS4000_650_680()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 650.0
        StopFreq = 680.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            ' No Bandwidth is assigned here, so the model keeps whatever value clsSystem starts
            ' with.
            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "650-680 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{234DC309-1525-4baa-8051-28D7949F5B83}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 680.0 through 710.0, 1201 channels; its first channel equals the last channel of the 650-680
    ''' model, so 680.000 appears in both.
    ''' </summary>
    Public Sub AKG_WMS4000_680_710()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 680.0
        StopFreq = 710.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "680-710 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{19BCA33B-D891-4565-9FF1-31A2D2786379}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 720.0 through 750.0, 1201 channels.
    ''' </summary>
    Public Sub AKG_WMS4000_720_750()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 720.0
        StopFreq = 750.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "720-750 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{962BF03E-B1B3-43ea-BD74-6FD0A585FCB7}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 760.0 through 790.0, 1201 channels; 790.000 is also the first channel of the 790-820 model.
    ''' </summary>
    Public Sub AKG_WMS4000_760_790()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 760.0
        StopFreq = 790.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "760-790 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{E397EF1C-F623-4665-8BAF-17F7E67FD78C}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 790.0 through 820.0, 1201 channels.
    ''' </summary>
    Public Sub AKG_WMS4000_790_820()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 790.0
        StopFreq = 820.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "790-820 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{FE97E724-DE1A-49fe-9F1E-CE447808BAEF}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' A span 28 wide rather than 30: (863 - 835) / 0.025 + 1 = 1121 channels, from 835.000 through
    ''' 863.000.
    ''' </summary>
    Public Sub AKG_WMS4000_835_863()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 835.0
        StopFreq = 863.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "WMS4000"
            .Range = "835-863 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{6FBD8FA5-1027-4fd5-BA8D-55328F051658}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Spans 548.1 to 697.9 in 0.025 steps but leaves a gap. Channels run 548.1 to 607.9, then jump
    ''' to 614.1 and continue to 697.9, giving 2393 + 3353 = 5746 entries.
    ''' </summary>
    Public Sub AKG_DMS700_548_698()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 548.1
        StopFreq = 697.9
        FreqStep = 0.025

        ' Bound: (697.9 - 548.1) / 0.025 = 5992, minus 6 / 0.025 = 240, minus 6, gives 5746. That
        ' matches the count with the gap removed, where a gapless range would need 5993.
        ReDim FreqPresets(Round(((StopFreq - StartFreq) / FreqStep) - (6 / FreqStep) - 6))

        curModel = New clsSystem

        With curModel

            ' The limits are read before the loop because the loop later overwrites StartFreq; if
            ' they were set afterwards, the lower limit would be 554.275.
            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                ' OurFr still holds the previous pass's value (0 on the first pass, as a fresh
                ' Single local), so the switch happens one step after 607.9 is reached. At i =
                ' 2393 OurFr becomes 607.9; at i = 2394 this test fires, because 607.9 clears the
                ' 0.001 margin while 607.875 does not. From then on StartFreq is set to the same
                ' 554.275 on every pass.
                If OurFr > 607.899 Then StartFreq = 554.275

                ' After the switch, i = 2394 gives 554.275 + 2393 × 0.025 = 614.1, and the last
                ' index 5746 gives 554.275 + 5745 × 0.025 = 697.9, matching StopFreq.
                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "DMS700"
            .Range = "548-698 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{03208E0F-FC60-4135-9A1C-8D4BFDB668BC}")
            .Guid = myGUID

            .LoadPresets()
            ' Both DMS700 builders set Basic_Edition to False; the AT builders set it to True.
            .Basic_Edition = False
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 710.1 through 864.9 with no gap: (864.9 - 710.1) / 0.025 + 1 = 6193 channels.
    ''' </summary>
    Public Sub AKG_DMS700_710_865()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 710.1
        StopFreq = 864.9
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Make = "AKG"
            .Model = "DMS700"
            .Range = "710-865 MHz"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{ED5F1335-04B3-4bfa-A666-FF8E2AB19038}")
            .Guid = myGUID

            .LoadPresets()
            .Basic_Edition = False
            .IsPrebuilt = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Values here are whole numbers scaled by 10000. 5415000 to 5663750 in steps of 1250 become
    ''' 541.5 to 566.375 in steps of 0.125 after dividing. Count: (5663750 - 5415000) / 1250 = 199,
    ''' plus 1 gives 200 entries.
    ''' </summary>
    Public Sub AT_3000_C()

        Dim i As Integer
        Dim j As Integer
        Dim curModel As clsSystem
        ' As Longs, start plus offset is exact integer arithmetic, and the only rounding per
        ' channel comes from its single division by 10000.
        Dim StartFreq As Long
        Dim StopFreq As Long
        Dim FreqStep As Long

        Dim OurFr As Single

        StartFreq = 5415000#
        StopFreq = 5663750#
        FreqStep = 1250#

        ' The Long difference divides evenly by the step, so CInt loses nothing; the + 1 outside
        ' it makes room for both endpoints.
        ReDim FreqPresets(CInt((StopFreq - StartFreq) / FreqStep) + 1)

        curModel = New clsSystem

        With curModel

            ' Dividing by 10000 puts the limits on the same scale as the stored frequencies: 541.5
            ' and 566.375.
            .LowerRangeLimit = CSng(StartFreq / 10000)
            .UpperRangeLimit = CSng(StopFreq / 10000)

            ' i stays one ahead of j, so offsets counted from 0 land in entries 1 to UBound.
            i = 1

            ' j runs 0 to 199, so the last entry is (5415000 + 199 × 1250) / 10000 = 566.375, the
            ' upper limit.
            For j = 0 To (UBound(FreqPresets) - 1)

                ' The sum stays below 16,777,216 in every AT builder, so a Single holds it exactly
                ' before the division.
                OurFr = StartFreq + j * FreqStep

                FreqPresets(i).Freq = OurFr / 10000

                i = i + 1

            Next j

            StartFreq = CSng(OurFr + FreqStep)

            .Make = "AudioTechnica"
            .Model = "UHF"
            .Range = "C"
            ' The stored step is scaled the same way: 1250 / 10000 = 0.125.
            .FreqStep = CSng(FreqStep / 10000)

            Dim myGUID As New Guid("{99E24515-BBC0-4312-9457-5F802D8935A2}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Same scheme as range C, shifted: 6555000 to 6803750 becomes 655.5 to 680.375, 200 entries in
    ''' 0.125 steps.
    ''' </summary>
    Public Sub AT_3000_D()

        Dim i As Integer
        Dim j As Integer
        Dim curModel As clsSystem
        Dim StartFreq As Long
        Dim StopFreq As Long
        Dim FreqStep As Long

        Dim OurFr As Single

        StartFreq = 6555000#
        StopFreq = 6803750#
        FreqStep = 1250#

        ReDim FreqPresets(CInt((StopFreq - StartFreq) / FreqStep) + 1)

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = CSng(StartFreq / 10000)
            .UpperRangeLimit = CSng(StopFreq / 10000)

            i = 1

            For j = 0 To (UBound(FreqPresets) - 1)

                OurFr = StartFreq + j * FreqStep

                FreqPresets(i).Freq = OurFr / 10000

                i = i + 1

            Next j

            StartFreq = OurFr + FreqStep

            .Make = "AudioTechnica"
            .Model = "UHF"
            .Range = "D"
            .FreqStep = CSng(FreqStep / 10000)

            Dim myGUID As New Guid("{2373018A-628E-42fa-ACBE-54AABD0763A0}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' Same integer scheme plus channel labels. 7281250 to 7405000 in 1250 steps is 123750 / 1250 +
    ''' 1 = 100 entries, from 728.125 to 740.5.
    ''' </summary>
    Public Sub AT_7000_728_740()

        Dim i As Integer
        Dim j As Integer
        Dim curModel As clsSystem
        Dim StartFreq As Long
        Dim StopFreq As Long
        Dim FreqStep As Long

        Dim OurFr As Single

        StartFreq = 7281250#
        StopFreq = 7405000#
        FreqStep = 1250#

        ReDim FreqPresets(CInt((StopFreq - StartFreq) / FreqStep) + 1)

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = CSng(StartFreq / 10000)
            .UpperRangeLimit = CSng(StopFreq / 10000)

            i = 1

            For j = 0 To (UBound(FreqPresets) - 1)

                OurFr = StartFreq + j * FreqStep

                ' Labels come from j, not i, so the first channel is "00". The "0#" pattern pads
                ' to two digits, so j = 7 gives "07", and the last label here is "99".
                FreqPresets(i).Ch = Format(j, "0#")
                FreqPresets(i).Freq = OurFr / 10000

                i = i + 1

            Next j

            StartFreq = OurFr + FreqStep

            .Make = "AudioTechnica"
            .Model = "7000"
            .Range = "728-740C"
            ' 1250 / 10000 = 0.125, the same step as the 3000 ranges.
            .FreqStep = FreqStep / 10000

            Dim myGUID As New Guid("{C3C9C8A4-C6E5-4139-B61A-3135C9E10736}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' A finer step of 500 units, 0.05 after scaling, from 944.0 to 952.0: 80000 / 500 + 1 = 161
    ''' entries.
    ''' </summary>
    Public Sub AT_7000_944_952()

        Dim i As Integer
        Dim j As Integer
        Dim curModel As clsSystem
        Dim StartFreq As Long
        Dim StopFreq As Long
        Dim FreqStep As Long

        Dim OurFr As Single

        StartFreq = 9440000#
        StopFreq = 9520000#
        FreqStep = 500#

        ReDim FreqPresets(CInt((StopFreq - StartFreq) / FreqStep) + 1)

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = CSng(StartFreq / 10000)
            .UpperRangeLimit = CSng(StopFreq / 10000)

            i = 1

            For j = 0 To (UBound(FreqPresets) - 1)

                OurFr = StartFreq + j * FreqStep

                ' Here j reaches 160, and "0#" only sets a minimum width, so j = 3 gives "03"
                ' while the last label, for j = 160, has three digits: "160".
                FreqPresets(i).Ch = Format(j, "0#")
                FreqPresets(i).Freq = OurFr / 10000

                i = i + 1

            Next j

            StartFreq = OurFr + FreqStep

            .Make = "AudioTechnica"
            .Model = "7000"
            .Range = "944-952"
            .FreqStep = FreqStep / 10000

            Dim myGUID As New Guid("{6EFB9397-A630-4bf5-B686-8A9E8628AFC6}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 575.0 through 608.0 in 0.025 steps: 33 / 0.025 + 1 = 1321 channels, with Bandwidth 0.399 and
    ''' Basic_Edition True.
    ''' </summary>
    Public Sub AT_M3_L()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 575.0
        StopFreq = 608.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "Audio Technica"
            .Model = "M3 IEM"
            .Range = "L"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{57FEE4F3-A680-46aa-9A18-7C76C97BBEA7}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 614.0 through 647.0, 1321 channels, same construction as range L.
    ''' </summary>
    Public Sub AT_M3_M()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 614.0
        StopFreq = 647.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "Audio Technica"
            .Model = "M3 IEM"
            .Range = "M"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{9077A629-8D51-4374-BD1A-5BDC0CF5DC35}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 790.0 through 822.0: 32 / 0.025 + 1 = 1281 channels. That is 40 fewer than the other M3
    ''' ranges because this span is 32 wide instead of 33.
    ''' </summary>
    Public Sub AT_M3_E()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 790.0
        StopFreq = 822.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "Audio Technica"
            .Model = "M3 IEM"
            .Range = "E"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{5D4F7943-D16B-477a-B20D-0961225D29CB}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True

            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

    ''' <summary>
    ''' 832.0 through 865.0, 1321 channels.
    ''' </summary>
    Public Sub AT_M3_F()

        Dim i As Integer
        Dim OurFr As Single
        Dim curModel As clsSystem
        Dim StartFreq As Single
        Dim StopFreq As Single
        Dim FreqStep As Single

        StartFreq = 832.0
        StopFreq = 865.0
        FreqStep = 0.025

        ReDim FreqPresets(Round((StopFreq - StartFreq) / FreqStep + 1))

        curModel = New clsSystem

        With curModel

            .LowerRangeLimit = StartFreq
            .UpperRangeLimit = StopFreq

            For i = 1 To UBound(FreqPresets)

                OurFr = StartFreq + (i - 1) * FreqStep

                FreqPresets(i).Freq = OurFr

            Next i

            .Bandwidth = 0.399
            .Make = "Audio Technica"
            .Model = "M3 IEM"
            .Range = "F"
            .FreqStep = FreqStep

            Dim myGUID As New Guid("{F1C10BF1-090D-4975-AE38-5886262ECFCA}")
            .Guid = myGUID

            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            'Save preset model
            PresetModels.add(curModel)

        End With

        curModel = Nothing

    End Sub

End Module
End Namespace
