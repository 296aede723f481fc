Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Adds the BTR-80n "D TX" range: 572.1 to 589.9 in steps of 0.025. The span of 17.8 is an
    ''' exact multiple of the step, so the last grid point falls on the upper limit. The other
    ''' BTR-80n routines follow this same pattern with 18-wide blocks.
    ''' </summary>
    Public Sub BTR_80n_D_TX()

        Dim lCtr As Integer
        ' A new clsSystem is built on every call. Running the same routine twice therefore adds
        ' two separate objects that carry the same GUID, and nothing in these routines checks
        ' PresetModels for an existing entry first.
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        ' The Double literals 572.1 and 589.9 are narrowed to the nearest Single, about 572.09998
        ' and 589.90002. The difference used in the ReDim is therefore about 17.80005 rather than
        ' exactly 17.8.
        sngLowerFreq = 572.1
        sngUpperFreq = 589.9

        ' 0.025 is also narrowed to a Single. Dividing 17.80005 by it gives about 712.002, and
        ' adding 1 gives 713.002, which CInt brings back to 713.
        sngFreqStep = 0.025

        ' The upper bound equals the number of grid points. For 572.1 to 589.9 that is 17.8 /
        ' 0.025 = 712 steps, plus 1 to include the upper limit, giving 713. CInt rounds to the
        ' nearest whole number rather than truncating, so a Single quotient such as 711.9998 still
        ' gives 712 and the top channel is kept. ReDim without Preserve throws away whatever the
        ' previous preset routine left in FreqPresets, so this grid holds only this range until
        ' the next preset routine runs.
        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            ' These two properties take the same Single values that seed the grid below. Slot 1
            ' equals LowerRangeLimit, and slot 713 lands within Single rounding of
            ' UpperRangeLimit.
            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            ' The loop fills slots 1 to 713, which is one slot per point. Slot 0 is created by the
            ' ReDim but this loop never writes to it.
            For lCtr = 1 To UBound(FreqPresets)

                ' Each point is worked out from the lower limit instead of adding the step over
                ' and over, so rounding error does not build up across the steps. Slot 713 gives
                ' 572.1 + 712 * 0.025 = 589.9. Near 600 a Single can only step by about 0.00006,
                ' so the points land close to the decimal frequencies but not exactly on them.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            ' All BTR-80n ranges, both TX and RX, use the same bandwidth and IM spacing values.
            ' Only the limits, the Range text and the GUID change from one routine to the next.
            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            ' All ten BTR-80n routines share this Make and Model. Only the Range text tells the
            ' entries apart by name, alongside their GUIDs.
            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "D TX"
            ' The grid, the ReDim size and FreqStep all come from sngFreqStep, so changing the
            ' step in that one place keeps them in agreement.
            .FreqStep = sngFreqStep

            ' Each routine here has its own fixed GUID, and none is repeated in this file. The
            ' System.Guid string constructor accepts hex letters in either case. It throws
            ' FormatException on a malformed string, which would stop the routine before the model
            ' is added.
            Dim GUID As New System.Guid("{4E2B8597-E250-4b08-8712-62E668324507}")
            ' Inside the With block, .Guid is the property of objSys and GUID without the dot is
            ' the local declared just above. Visual Basic ignores case, so the leading dot is the
            ' only thing that separates them.
            .Guid = GUID

            ' LoadPresets is called after the limits, the step and FreqPresets have been set up
            ' for this range. It is also called before the model goes into PresetModels and before
            ' any later preset routine can rebuild FreqPresets.
            .LoadPresets()


            ' IsPrebuilt and Basic_Edition are set after LoadPresets has already run. LoadPresets
            ' therefore sees whatever values these two flags had after construction.
            .IsPrebuilt = True
            .Basic_Edition = True

            ' The object goes into PresetModels only after its limits, grid, spacing values, GUID
            ' and loaded presets are in place. An exception earlier in the routine, such as from
            ' the Guid constructor, leaves PresetModels unchanged.
            PresetModels.add(objSys)

        End With

        ' Setting the local variable to Nothing does not dispose the object. Anything that still
        ' holds a reference to it keeps it alive.
        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds the BTR-80n "E TX" entry from 590.1 to 607.9, the block just above D TX. D ends at
    ''' 589.9, so no grid point lies in the 0.2 gap between the two. The span of 17.8 again gives
    ''' 713 points, and slot 713 is 590.1 + 712 * 0.025 = 607.9.
    ''' </summary>
    Public Sub BTR_80n_E_TX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 590.1
        sngUpperFreq = 607.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "E TX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{C3D14B0E-DB35-48e7-A363-2D1854FF9CA0}")
            .Guid = GUID

            ' LoadPresets runs while FreqPresets holds the 590.1 to 607.9 grid. The next routine
            ' to run replaces that grid with its own ReDim.
            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "H TX" from 500.1 to 517.9 with 713 points. The routines are not in frequency order:
    ''' H sits below D and E, and F sits below H.
    ''' </summary>
    Public Sub BTR_80n_H_TX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 500.1
        sngUpperFreq = 517.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                ' Slot 713 here is 500.1 + 712 * 0.025 = 517.9. Below 512 a Single can step by
                ' about 0.00003, twice as fine as it can near 572.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "H TX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{EF59AD20-739B-4bd2-AC06-6C524FC22F34}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "F TX" from 482.1 to 499.9. F ends at 499.9 and H starts at 500.1, so F and H
    ''' together cover 482.1 to 517.9 with a single 0.2 gap. D and E do the same from 572.1 to
    ''' 607.9.
    ''' </summary>
    Public Sub BTR_80n_F_TX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 482.1
        sngUpperFreq = 499.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "F TX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{A4D010F8-5F3F-42e4-B3ED-E3C046D3F29A}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub

    ''' <summary>
    ''' Builds "1 RX" from 614.1 to 631.9, the first of six receive blocks. Each block from 1 RX to
    ''' 6 RX starts 18 above the one before, so together they cover 614.1 to 721.9. There is a 0.2
    ''' gap at each join and 713 points per block.
    ''' </summary>
    Public Sub BTR_80n_1_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 614.1
        sngUpperFreq = 631.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                ' Slot 2 is 614.125, and slot 41 is 614.1 + 40 * 0.025 = 615.1.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "1 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{78CFAD5A-6F7D-4d7c-AF6D-D0F9DC0EF30B}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "2 RX" from 632.1 to 649.9. It starts 0.2 above the 631.9 where 1 RX ends, and 712
    ''' steps of 0.025 reach the upper limit.
    ''' </summary>
    Public Sub BTR_80n_2_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 632.1
        sngUpperFreq = 649.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "2 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{69434D8C-F51B-4da2-AD85-E1B69AE3B45B}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "3 RX" from 650.1 to 667.9. Its lower limit matches EV RE1 F and Telex SAFE-1000 F,
    ''' but those run on to 673.9 with 953 points, while this block stops at 667.9 with 713.
    ''' </summary>
    Public Sub BTR_80n_3_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 650.1
        sngUpperFreq = 667.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "3 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{B4C1930F-D730-485e-8ACE-43767BE0291E}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "4 RX" from 668.1 to 685.9. Slot k holds 668.1 + (k - 1) * 0.025, so slot 401 is
    ''' 668.1 + 10 = 678.1.
    ''' </summary>
    Public Sub BTR_80n_4_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 668.1
        sngUpperFreq = 685.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "4 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{7B6A6FC5-C426-41bf-8B4D-33E25E5C5F14}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "5 RX" from 686.1 to 703.9. Its upper limit matches EV RE1 A and Telex SAFE-1000 A,
    ''' which start lower at 680.1, so those two grids contain this block's points along with 240
    ''' more below it.
    ''' </summary>
    Public Sub BTR_80n_5_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 686.1
        sngUpperFreq = 703.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "5 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{F58AD0BA-C03D-4122-A94E-68277C293A8F}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds "6 RX" from 704.1 to 721.9, the top receive block. It ends 0.2 below 722.1, where EV
    ''' RE1 B and Telex SAFE-1000 B begin.
    ''' </summary>
    Public Sub BTR_80n_6_RX()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 704.1
        sngUpperFreq = 721.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.099
            .IM3 = 0.0749
            .IM3tx3 = 0.049
            .IM5 = 0.049

            .Make = "Telex"
            .Model = "BTR-80n"
            .Range = "6 RX"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{C868B06D-94FC-460a-B1F0-53AE2197DBCA}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds the EV RE1 "A" entry. The RE1 routines use 24-wide blocks whose limits sit 0.1 inside
    ''' whole numbers, not the 18-wide BTR-80n blocks. The grid formula, the ReDim and the order of
    ''' calls are otherwise the same.
    ''' </summary>
    Public Sub EV_RE1_A()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        ' This is the same 680.1 to 703.9 range as Telex_SAFE1000_A. The two are kept apart by
        ' their own Make, Model and GUID. 23.8 / 0.025 = 952 steps, giving 953 grid points.
        sngLowerFreq = 680.1
        sngUpperFreq = 703.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            ' None of the RE1 and REV routines assign Bandwidth or any IM spacing, so these models
            ' keep whatever values clsSystem holds after construction.
            .Make = "EV"
            .Model = "RE1"
            .Range = "A"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{701261E2-0881-4f78-8C6F-DAA7B5E48EF9}")
            .Guid = GUID

            ' LoadPresets runs with the Bandwidth and IM values clsSystem starts with, because
            ' this routine sets none of them before this call.
            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds RE1 "B" from 722.1 to 745.9 with 953 points, the same limits as Telex_SAFE1000_B. The
    ''' two differ in Make, Model and GUID, in the spacing values only SAFE-1000 sets, and in
    ''' Basic_Edition.
    ''' </summary>
    Public Sub EV_RE1_B()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 722.1
        sngUpperFreq = 745.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "RE1"
            .Range = "B"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{F5855442-FBA8-4cbd-861B-B06DAF6531ED}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds RE1 "C" from 776.1 to 799.9 with 953 points. It is the highest range in this file,
    ''' and no other routine here covers any part of it.
    ''' </summary>
    Public Sub EV_RE1_C()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 776.1
        sngUpperFreq = 799.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                ' Slot 953 is 776.1 + 952 * 0.025 = 799.9. Near 800 a Single steps by about
                ' 0.00006, the same as elsewhere between 512 and 1024.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "RE1"
            .Range = "C"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{1BD04E11-5E33-4081-8F96-EDC234648512}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds RE1 "G" from 614.1 to 637.9, the same limits as Telex_SAFE1000_G. It overlaps BTR-80n
    ''' 1 RX, which runs from 614.1 to 631.9, and lies wholly inside EV REV C1, which runs from
    ''' 614.0 to 638.0.
    ''' </summary>
    Public Sub EV_RE1_G()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 614.1
        sngUpperFreq = 637.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "RE1"
            .Range = "G"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{A87F933E-EB0A-4d45-A686-F61B69948333}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds RE1 "F" from 650.1 to 673.9, the same limits as Telex_SAFE1000_F, and lies wholly
    ''' inside EV REV C2. Slot 953 is 650.1 + 952 * 0.025 = 673.9.
    ''' </summary>
    Public Sub EV_RE1_F()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 650.1
        sngUpperFreq = 673.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "RE1"
            .Range = "F"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{AF153E60-800A-4efe-9CE0-EEE76686B807}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds EV REV "C1". The REV blocks have whole-number limits 24 apart. Each is therefore 0.1
    ''' wider on each side than the RE1 block in the same area and has 961 points rather than 953.
    ''' </summary>
    Public Sub EV_REV_C1()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        ' The ! suffix makes these Single literals. Whole-number limits are stored exactly in a
        ' Single, unlike 614.1. 24 / 0.025 = 960 steps, which gives 961 grid points.
        sngLowerFreq = 614.0!
        sngUpperFreq = 638.0!

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                ' Counting from 614.0, slot 5 is 614.0 + 4 * 0.025 = 614.1, which is the first
                ' point of RE1 G and BTR-80n 1 RX.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "REV"
            .Range = "C1"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{A89E13E7-F0DF-434a-92C8-6521EDD92A1B}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds EV REV "C2" with 961 points. Slot 961 is 650.0 + 960 * 0.025 = 674.0.
    ''' </summary>
    Public Sub EV_REV_C2()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        ' C2 ends at 674.0 and C3 starts at 674.0, so both grids contain 674.0.
        sngLowerFreq = 650.0!
        sngUpperFreq = 674.0!

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "REV"
            .Range = "C2"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{30B255C5-87CF-4874-AA4D-55794D63CB1F}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds EV REV "C3" from 674.0 to 698.0 with 961 points. The limits are exact in a Single,
    ''' but 0.025 is not, so the points between the limits still carry small rounding.
    ''' </summary>
    Public Sub EV_REV_C3()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 674.0!
        sngUpperFreq = 698.0!

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "REV"
            .Range = "C3"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{C07478C8-B762-4704-9F14-40B7C24EFB00}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds EV REV "C5" from 722.0 to 746.0. It encloses the 722.1 to 745.9 range of RE1 B and
    ''' SAFE-1000 B, with one extra grid point at 722.0 through 722.075 on each side's edge region.
    ''' </summary>
    Public Sub EV_REV_C5()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 722.0!
        sngUpperFreq = 746.0!

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Make = "EV"
            .Model = "REV"
            .Range = "C5"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{B3BDF12C-CB3A-40c4-BFBC-B8C9736EF92B}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = True

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the Telex SAFE-1000 "A" entry over the same 680.1 to 703.9 limits as EV_RE1_A, giving
    ''' 953 points. It has its own spacing values and sets Basic_Edition to False.
    ''' </summary>
    Public Sub Telex_SAFE1000_A()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 680.1
        sngUpperFreq = 703.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            ' These spacing values are shared by all four SAFE-1000 ranges. Only the limits, the
            ' Range text and the GUID differ between them.
            .Bandwidth = 0.499
            .IM3 = 0.269
            .IM3tx3 = 0.199
            .IM5 = 0.199

            .Make = "Telex"
            .Model = "SAFE-1000"
            .Range = "A"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{4c94cb0c-fcfb-4c7b-b956-8c9bf16cb961}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            ' The SAFE-1000 routines are the only ones in this file that set Basic_Edition to
            ' False. The BTR-80n and EV routines set it to True.
            .Basic_Edition = False

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds SAFE-1000 "B" over 722.1 to 745.9, the same limits and 953-point grid as EV_RE1_B.
    ''' </summary>
    Public Sub Telex_SAFE1000_B()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 722.1
        sngUpperFreq = 745.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.499
            .IM3 = 0.269
            .IM3tx3 = 0.199
            .IM5 = 0.199

            .Make = "Telex"
            .Model = "SAFE-1000"
            .Range = "B"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{d263f86b-3079-4158-a3ec-4bbc07e19ee9}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = False

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds SAFE-1000 "G" over 614.1 to 637.9, the same limits and 953-point grid as EV_RE1_G.
    ''' </summary>
    Public Sub Telex_SAFE1000_G()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 614.1
        sngUpperFreq = 637.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                ' Slot 481 is 614.1 + 480 * 0.025 = 626.1.
                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.499
            .IM3 = 0.269
            .IM3tx3 = 0.199
            .IM5 = 0.199

            .Make = "Telex"
            .Model = "SAFE-1000"
            .Range = "G"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{9CAEB554-7ADD-46c8-81D1-246222BCBF4F}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = False

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds SAFE-1000 "F" over 650.1 to 673.9, the same limits as EV_RE1_F. The four SAFE-1000
    ''' routines match RE1 ranges A, B, G and F. RE1 C, at 776.1 to 799.9, has no SAFE-1000 entry
    ''' here.
    ''' </summary>
    Public Sub Telex_SAFE1000_F()

        Dim lCtr As Integer
        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        sngLowerFreq = 650.1
        sngUpperFreq = 673.9

        sngFreqStep = 0.025

        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))

        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq

            For lCtr = 1 To UBound(FreqPresets)

                FreqPresets(lCtr).Freq = sngLowerFreq + ((lCtr - 1) * sngFreqStep)
            Next

            .Bandwidth = 0.499
            .IM3 = 0.269
            .IM3tx3 = 0.199
            .IM5 = 0.199

            .Make = "Telex"
            .Model = "SAFE-1000"
            .Range = "F"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{E484249A-46E9-4917-8647-7E614E0D3E8D}")
            .Guid = GUID

            .LoadPresets()


            .IsPrebuilt = True
            .Basic_Edition = False

            PresetModels.add(objSys)

        End With

        objSys = Nothing

    End Sub
    ''' <summary>
    ''' Builds the HME 800 "Custom" entry from 450 to 500 with a 0.005 step, five times finer than
    ''' every other routine in this file. Basic_Edition is not assigned, so it keeps the value
    ''' clsSystem holds after construction.
    ''' </summary>
    Public Sub HME_800_Range()

        Dim objSys As clsSystem
        Dim sngLowerFreq As Single
        Dim sngUpperFreq As Single

        Dim sngFreqStep As Single

        ' 450 and 500 are whole numbers, so they are exact in a Single and the span is exactly 50.
        ' Only the 0.005 step carries rounding into the ReDim size.
        sngLowerFreq = 450
        sngUpperFreq = 500

        sngFreqStep = 0.005



        ' (500 - 450) / 0.005 = 10000 steps, plus 1, gives an upper bound of 10001. Below 512 a
        ' Single can step by about 0.00003, which is finer than this 0.005 step.
        ReDim FreqPresets(CInt(((sngUpperFreq - sngLowerFreq) / sngFreqStep) + 1))


        objSys = New clsSystem()

        With objSys

            .LowerRangeLimit = sngLowerFreq
            .UpperRangeLimit = sngUpperFreq


            ' Bandwidth here is 0.0249, against 0.099 for BTR-80n and 0.499 for SAFE-1000. This
            ' fits the finer 0.005 grid.
            .Bandwidth = 0.0249
            .IM3 = 0.02
            .IM5 = 0.01
            ' IM7 is assigned only in this routine, and IM3tx3 is not assigned here.
            .IM7 = 0.005

            .Make = "HME"
            .Model = "800"
            .Range = "Custom"
            .FreqStep = sngFreqStep

            Dim GUID As New System.Guid("{82B34057-F234-4bbb-8BC7-EDD61855726E}")
            .Guid = GUID
            ' The object is added to PresetModels directly after the GUID and IsPrebuilt are set.
            ' No other property of objSys changes after that point in this routine.
            .IsPrebuilt = True
            PresetModels.add(objSys)


        End With

        objSys = Nothing

    End Sub

End Module
End Namespace
