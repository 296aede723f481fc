' Builds the prebuilt radio-system presets. Each public Sub fills the shared FreqPresets array
' with channel frequencies, then creates one clsSystem. It sets that object's make, model, range
' label, tuning step, range limits and a fixed GUID, calls LoadPresets, and appends the object to
' PresetModels. Two Subs write hand-listed named channels; the rest generate every frequency from
' a lower to an upper limit in equal steps, and Senn_2000_G leaves a gap in its sweep. Because
' FreqPresets is shared, each Sub must fill it before calling LoadPresets, and the next Sub's
' ReDim discards what the previous one wrote. Index 0 of the array is never written; channels
' start at 1.
Namespace DRALAVIA
Module basPresetModels

    ''' <summary>
    ''' Registers a preset of 36 named channels typed in by hand, rather than a generated sweep.
    ''' </summary>
    Public Sub HME_850_C_Pre()

        Dim objPresetModel As New clsSystem

        ' ReDim without Preserve clears the shared array and gives indices 0 to 36. Entries 1 to
        ' 36 hold three banks of twelve, and index 0 stays unused.
        ReDim FreqPresets(36)

        ' The P bank comes first. Each S channel sits 0.125 below the P channel of the same
        ' number, and each T channel sits 0.125 above it; for example, P1 687.375, S1 687.25, T1
        ' 687.5. The array is ordered by bank, not by frequency.
        FreqPresets(1).Ch = "P1"
        FreqPresets(1).Freq = 687.375
        FreqPresets(2).Ch = "P2"
        FreqPresets(2).Freq = 688
        FreqPresets(3).Ch = "P3"
        FreqPresets(3).Freq = 689.125
        FreqPresets(4).Ch = "P4"
        FreqPresets(4).Freq = 691
        FreqPresets(5).Ch = "P5"
        FreqPresets(5).Freq = 691.375
        FreqPresets(6).Ch = "P6"
        FreqPresets(6).Freq = 692.375
        FreqPresets(7).Ch = "P7"
        FreqPresets(7).Freq = 695.125
        FreqPresets(8).Ch = "P8"
        FreqPresets(8).Freq = 697.125
        FreqPresets(9).Ch = "P9"
        FreqPresets(9).Freq = 699.75
        FreqPresets(10).Ch = "P10"
        FreqPresets(10).Freq = 700.25
        FreqPresets(11).Ch = "P11"
        FreqPresets(11).Freq = 701
        FreqPresets(12).Ch = "P12"
        FreqPresets(12).Freq = 702.625
        ' S bank, each entry 0.125 below its P counterpart; for example, S12 is 702.5 against P12
        ' at 702.625.
        FreqPresets(13).Ch = "S1"
        FreqPresets(13).Freq = 687.25
        FreqPresets(14).Ch = "S2"
        FreqPresets(14).Freq = 687.875
        FreqPresets(15).Ch = "S3"
        FreqPresets(15).Freq = 689
        FreqPresets(16).Ch = "S4"
        FreqPresets(16).Freq = 690.875
        FreqPresets(17).Ch = "S5"
        FreqPresets(17).Freq = 691.25
        FreqPresets(18).Ch = "S6"
        FreqPresets(18).Freq = 692.25
        FreqPresets(19).Ch = "S7"
        FreqPresets(19).Freq = 695
        FreqPresets(20).Ch = "S8"
        FreqPresets(20).Freq = 697
        FreqPresets(21).Ch = "S9"
        FreqPresets(21).Freq = 699.625
        FreqPresets(22).Ch = "S10"
        FreqPresets(22).Freq = 700.125
        FreqPresets(23).Ch = "S11"
        FreqPresets(23).Freq = 700.875
        FreqPresets(24).Ch = "S12"
        FreqPresets(24).Freq = 702.5
        ' T bank, each entry 0.125 above its P counterpart; for example, T12 is 702.75 against P12
        ' at 702.625.
        FreqPresets(25).Ch = "T1"
        FreqPresets(25).Freq = 687.5
        FreqPresets(26).Ch = "T2"
        FreqPresets(26).Freq = 688.125
        FreqPresets(27).Ch = "T3"
        FreqPresets(27).Freq = 689.25
        FreqPresets(28).Ch = "T4"
        FreqPresets(28).Freq = 691.125
        FreqPresets(29).Ch = "T5"
        FreqPresets(29).Freq = 691.5
        FreqPresets(30).Ch = "T6"
        FreqPresets(30).Freq = 692.5
        FreqPresets(31).Ch = "T7"
        FreqPresets(31).Freq = 695.25
        FreqPresets(32).Ch = "T8"
        FreqPresets(32).Freq = 697.25
        FreqPresets(33).Ch = "T9"
        FreqPresets(33).Freq = 699.875
        FreqPresets(34).Ch = "T10"
        FreqPresets(34).Freq = 700.375
        FreqPresets(35).Ch = "T11"
        FreqPresets(35).Freq = 701.125
        FreqPresets(36).Ch = "T12"
        FreqPresets(36).Freq = 702.75

        ' Called only after all 36 entries are written. Here it runs before the descriptive
        ' properties are set, whereas the generated presets below set those properties first.
        objPresetModel.LoadPresets()
        objPresetModel.Make = "HME"
        objPresetModel.Model = "Pro 850"
        objPresetModel.Range = "C RX Stock"
        ' This is the only preset in the file that sets Color.
        objPresetModel.Color = Color.Yellow
        objPresetModel.FreqStep = 0.025
        ' The range limits 686 to 703.975 extend past the lowest channel (S1, 687.25) and the
        ' highest (T12, 702.75). With the 0.025 step, they span 719 steps.
        objPresetModel.LowerRangeLimit = 686
        objPresetModel.UpperRangeLimit = 703.975
        objPresetModel.Basic_Edition = True
        ' The GUID is a hardcoded literal, so this preset carries the same identifier on every
        ' run. Each Sub in the file uses its own literal.
        objPresetModel.GUID = New Guid("{2BB913BA-FF27-41df-A5BC-53601D1C4DE6}")
        objPresetModel.IsPrebuilt = True
        PresetModels.add(objPresetModel)
        ' Clearing the local variable does not remove the entry just passed to PresetModels.add.
        objPresetModel = Nothing

    End Sub

    ''' <summary>
    ''' Generates a continuous sweep from 518 to 550 in 0.025 steps. Every later sweep Sub follows
    ''' this same pattern with different limits.
    ''' </summary>
    Public Sub Evolution_A()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        ' The limits and step are Single, so the bound expression below is evaluated in Single and
        ' then converted to an integer array bound.
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 518
        UpperLimit = 550
        FreqStep = 0.025

        ' (550 - 518) / 0.025 + 1 = 1281, giving indices 0 to 1281. The extra 1 makes room for the
        ' upper limit itself, because filling starts at index 1.
        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        ' Each frequency is computed from its index instead of by adding the step repeatedly, so
        ' rounding does not build up from one entry to the next. I = 1 gives 518, and I = 1281
        ' gives 518 + 1280 × 0.025 = 550.
        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G1"
        objPresetModel.Range = "A"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{4AF2402D-1FF9-478b-8EF1-C6C0DF016B97}")
        ' FreqPresets is complete at this point, which is the order LoadPresets needs. Swapping
        ' this call with the loop would leave the array holding whatever the ReDim produced.
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 630 to 662: 32 / 0.025 + 1 = 1281 entries, ending exactly at 662.
    ''' </summary>
    Public Sub Evolution_B()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 630
        UpperLimit = 662
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G1"
        objPresetModel.Range = "B"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{C285B85F-CC60-4ea8-BDD3-39D70CE533BB}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub


    ''' <summary>
    ''' Sweep from 740 to 772, again 1281 entries at 0.025.
    ''' </summary>
    Public Sub Evolution_C()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 740
        UpperLimit = 772
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G1"
        objPresetModel.Range = "C"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{6FAA12FD-6D3A-4a72-81B8-A212012DE46F}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub


    ''' <summary>
    ''' The G2 ranges below are each 36 wide. For 518 to 554, 36 / 0.025 + 1 = 1441 entries, with
    ''' the last at 518 + 1440 × 0.025 = 554.
    ''' </summary>
    Public Sub Evolution_A_G2()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 518
        UpperLimit = 554
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2"
        objPresetModel.Range = "A"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{FDB10AF9-A1A4-472a-A9D3-F611CEC6FD17}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 626 to 662 with 1441 entries. It starts 4 lower than the G1 B range, which starts
    ''' at 630.
    ''' </summary>
    Public Sub Evolution_B_G2()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 626
        UpperLimit = 662
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2"
        objPresetModel.Range = "B"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{265ECF50-2B5C-4cf4-9A51-4C6DFF7217FB}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 740 to 776 with 1441 entries. It shares its lower limit with the G1 C range but
    ''' ends 4 higher.
    ''' </summary>
    Public Sub Evolution_C_G2()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 740
        UpperLimit = 776
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2"
        objPresetModel.Range = "C"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{89290CDC-B36E-4f20-BF8A-1334D5133127}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 786 to 822 with 1441 entries.
    ''' </summary>
    Public Sub Evolution_D_G2()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 786
        UpperLimit = 822
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2"
        objPresetModel.Range = "D"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{D009E284-5E12-42d6-98C2-54220388898D}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 830 to 866 with 1441 entries.
    ''' </summary>
    Public Sub Evolution_E_G2()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 830
        UpperLimit = 866
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2"
        objPresetModel.Range = "E"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{017CDBE1-69BD-49fb-93A0-1F34097F3A40}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 572 to 608 with 1441 entries. Unlike the other G2 presets, this one also sets
    ''' Bandwidth.
    ''' </summary>
    Public Sub Evolution_G_G2_IEM()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 572
        UpperLimit = 608
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next
        ' Bandwidth is set only in this Sub, Evolution_G_G3 and the two t3532 Subs. Every other
        ' preset in the file leaves it untouched.
        objPresetModel.Bandwidth = 0.399
        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G2 IEM"
        objPresetModel.Range = "G"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{4DC0A327-391E-4cd4-A123-77F5F1A31146}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' G3 A spans 518 to 558: 40 / 0.025 + 1 = 1601 entries.
    ''' </summary>
    Public Sub Evolution_A_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 518
        UpperLimit = 558
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "A"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{867164B1-4499-4f1b-AC34-149875B54A1D}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' The remaining G3 ranges are each 42 wide. For 626 to 668, 42 / 0.025 + 1 = 1681 entries,
    ''' with the last at 626 + 1680 × 0.025 = 668.
    ''' </summary>
    Public Sub Evolution_B_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 626
        UpperLimit = 668
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "B"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{C54D0208-D1BD-451d-9904-6782A9249095}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 734 to 776 with 1681 entries.
    ''' </summary>
    Public Sub Evolution_C_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 734
        UpperLimit = 776
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "C"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{CF68FF76-77AE-4d1e-AB81-C05356C105AB}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 780 to 822 with 1681 entries.
    ''' </summary>
    Public Sub Evolution_D_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 780
        UpperLimit = 822
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "D"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{256AC77F-92F2-492c-ACC5-E9E256C93472}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 823 to 865 with 1681 entries. The limits are whole numbers like the others, but
    ''' they are not multiples of 2.
    ''' </summary>
    Public Sub Evolution_E_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 823
        UpperLimit = 865
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "E"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{1E1E682D-2DBB-41d0-9EF9-F90FDEC925E0}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 566 to 608 with 1681 entries. Like its G2 counterpart, it also sets Bandwidth.
    ''' </summary>
    Public Sub Evolution_G_G3()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 566
        UpperLimit = 608
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next
        ' Same Bandwidth value as Evolution_G_G2_IEM.
        objPresetModel.Bandwidth = 0.399
        objPresetModel.Make = "Senn"
        objPresetModel.Model = "Evol G3"
        objPresetModel.Range = "G"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{150B0A49-1DBB-43fe-8AE5-82951E9EE19A}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 516 to 558: 42 / 0.025 + 1 = 1681 entries.
    ''' </summary>
    Public Sub Senn_2000_A()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 516
        UpperLimit = 558
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "2000"
        objPresetModel.Range = "A"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{2A3A406F-A3C9-4c78-AAA8-D7AAFACB14F3}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' The widest 0.025 sweep in the file, from 626 to 698: 72 / 0.025 + 1 = 2881 entries, ending
    ''' at 626 + 2880 × 0.025 = 698.
    ''' </summary>
    Public Sub Senn_2000_B()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 626
        UpperLimit = 698
        FreqStep = 0.025

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "2000"
        objPresetModel.Range = "B"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{0BC44667-267F-415c-A7A9-E4B960A8E175}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweeps 558 to 626 in 0.025 steps but leaves out a stretch in the middle. To do this, it
    ''' shifts the base of the index formula once, partway through the loop.
    ''' </summary>
    Public Sub Senn_2000_G()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        ' All four variables are Single. NextLimit starts at 0, so the gap test cannot match on
        ' the first pass.
        Dim LowerLimit, NextLimit, UpperLimit, FreqStep As Single

        LowerLimit = 558
        UpperLimit = 626
        FreqStep = 0.025

        ' Without the gap, 68 / 0.025 = 2720 entries. Subtracting 6 / 0.025 = 240 leaves 2480.
        ' This count has no +1 because it is sized for the sweep with the gap and an end at
        ' exactly 626.
        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep - ((606 - 600) / FreqStep))   ' So many frequencies.

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)

            ' NextLimit still holds the previous entry here. Once entry 2000 (558 + 1999 × 0.025 =
            ' 607.975) has been written, entry 2001 moves LowerLimit to 564.025, which gives
            ' 564.025 + 2000 × 0.025 = 614.025 instead of 608. That skips 608.000 through 614.000,
            ' which is 241 values. The test is an exact Single equality, so the shift happens only
            ' if the computed sum equals the 607.975F literal.
            If NextLimit = 607.975F Then  ' Look for 608 in .025 steps.
                LowerLimit = LowerLimit + 6.025
            End If

            ' After the shift, entry 2480 is 564.025 + 2479 × 0.025 = 626, so the sweep ends at
            ' UpperLimit. In total it holds 2000 values below the gap and 480 above it. Values
            ' only rise after the shift, so the equality cannot match a second time.
            NextLimit = LowerLimit + (I - 1) * FreqStep
            FreqPresets(I).Freq = NextLimit
        Next

        objPresetModel.Make = "Senn"
        objPresetModel.Model = "2000"
        objPresetModel.Range = "G"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{B2048F45-F17E-408b-B7F0-6E5F055AFB7B}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing

    End Sub

    ''' <summary>
    ''' Uses a finer 0.005 step. For 556 to 592, 36 / 0.005 + 1 = 7201 entries, with the last at 556
    ''' + 7200 × 0.005 = 592. This also sets Bandwidth.
    ''' </summary>
    Public Sub t3532_556_592()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 556
        UpperLimit = 592
        FreqStep = 0.005

        ' At 0.005 the bound grows five times faster than at 0.025 for the same width, so this
        ' array is larger than any 0.025 sweep in the file.
        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next
        ' Same Bandwidth as the G IEM presets. It is set before LoadPresets, as in those Subs.
        objPresetModel.Bandwidth = 0.399
        objPresetModel.Make = "Senn"
        objPresetModel.Model = "EK3253"
        objPresetModel.Range = "556-592"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{05ffe089-d041-44af-8c21-2f863bf104f7}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Sweep from 576 to 611 at 0.005: 35 / 0.005 + 1 = 7001 entries. Its span is one less than the
    ''' 556–592 variant.
    ''' </summary>
    Public Sub t3532_576_611()
        Dim I As Integer
        Dim objPresetModel As clsSystem
        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim FreqStep As Single
        LowerLimit = 576
        UpperLimit = 611
        FreqStep = 0.005

        ReDim FreqPresets((UpperLimit - LowerLimit) / FreqStep + 1)

        objPresetModel = New clsSystem
        objPresetModel.LowerRangeLimit = LowerLimit
        objPresetModel.UpperRangeLimit = UpperLimit

        For I = 1 To UBound(FreqPresets)
            FreqPresets(I).Freq = LowerLimit + (I - 1) * FreqStep
        Next
        objPresetModel.Bandwidth = 0.399
        objPresetModel.Make = "Senn"
        objPresetModel.Model = "EK3253"
        objPresetModel.Range = "576-611"
        objPresetModel.FreqStep = FreqStep
        objPresetModel.GUID = New Guid("{735b0537-349c-48c6-a1f2-c972683c99a6}")
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing
    End Sub

    ''' <summary>
    ''' Hand-listed preset of 16 named channels at fixed frequencies. ReDim(16) gives indices 0 to
    ''' 16, and index 0 stays unused.
    ''' </summary>
    Public Sub Senn_506_530_A()
        ReDim FreqPresets(16)
        Dim objPresetModel As New clsSystem
        ' Each line uses the statement separator to set a channel's label and frequency together.
        ' The frequencies ascend, but they do not fall on a common grid; for example, 506.2, then
        ' 506.7, then 507.6.
        FreqPresets(1).Ch = "(0/1)" : FreqPresets(1).Freq = 506.2
        FreqPresets(2).Ch = "(0/2)" : FreqPresets(2).Freq = 506.7
        FreqPresets(3).Ch = "(0/3)" : FreqPresets(3).Freq = 507.6
        FreqPresets(4).Ch = "(0/4)" : FreqPresets(4).Freq = 508.2
        FreqPresets(5).Ch = "(0/5)" : FreqPresets(5).Freq = 509.2
        FreqPresets(6).Ch = "(0/6)" : FreqPresets(6).Freq = 510.4
        FreqPresets(7).Ch = "(0/7)" : FreqPresets(7).Freq = 511.1
        FreqPresets(8).Ch = "(0/8)" : FreqPresets(8).Freq = 511.5
        ' Above 511.5 there is a jump to 518.125. The later frequencies are listed to three
        ' decimals, which are multiples of the 0.005 step set below.
        FreqPresets(9).Ch = "(0/9)" : FreqPresets(9).Freq = 518.125
        FreqPresets(10).Ch = "(0/10)" : FreqPresets(10).Freq = 520.275
        FreqPresets(11).Ch = "(0/11)" : FreqPresets(11).Freq = 521.0
        FreqPresets(12).Ch = "(0/12)" : FreqPresets(12).Freq = 522.275
        FreqPresets(13).Ch = "(0/13)" : FreqPresets(13).Freq = 524.125
        FreqPresets(14).Ch = "(0/14)" : FreqPresets(14).Freq = 525.0
        FreqPresets(15).Ch = "(0/15)" : FreqPresets(15).Freq = 527.575
        FreqPresets(16).Ch = "(0/16)" : FreqPresets(16).Freq = 529.875

        ' The limits are exactly the first and last channel frequencies, unlike the HME preset,
        ' whose limits extend past its channels.
        objPresetModel.LowerRangeLimit = 506.2
        objPresetModel.UpperRangeLimit = 529.875

        objPresetModel.Make = "Senn"
        ' Model is a single space, not an empty string. The range label below is what sets this
        ' preset apart.
        objPresetModel.Model = " "
        objPresetModel.Range = "506-530 A"

        ' A FreqStep of 0.005 is stored for the range even though only the 16 listed frequencies
        ' are written to FreqPresets.
        objPresetModel.FreqStep = 0.005
        objPresetModel.GUID = New Guid("{88FA76AD-5382-4896-A4A5-D26BDB27C4D5}")
        ' LoadPresets runs after all 16 entries and the descriptive properties are in place.
        objPresetModel.LoadPresets()
        objPresetModel.IsPrebuilt = True
        objPresetModel.Basic_Edition = True
        PresetModels.add(objPresetModel)
        objPresetModel = Nothing

    End Sub


End Module
End Namespace
