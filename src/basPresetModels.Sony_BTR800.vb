Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Builds the Sony WR 64/65 preset model. It fills the shared FreqPresets array with two
    ''' labelled groups of 47 channels, then puts the range, step, names and Guid on a new
    ''' clsSystem. It calls LoadPresets once the array is full and appends the object to
    ''' PresetModels.
    ''' </summary>
    Public Sub Sony_64_65()

        Dim i As Integer
        Dim intpos As Integer
        Dim sys As clsSystem
        ' sglFreqHigh only sets UpperRangeLimit. Neither loop reads it, so changing it alone does
        ' not change which presets are made.
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single
        Dim sglFreq As Single

        sglFreqLow = 770.125
        sglFreqHigh = 781.875
        ' 0.125 is a power of two, so every product (i - 1) * 0.125 up to 46 * 0.125 = 5.75 is
        ' exact in Single. Sums such as 770.125 + 5.75 = 775.875 also come out with no rounding.
        sglStepCorrected = 0.125

        ' This gives indices 0 to 94. Two groups of 47 fill 1 to 94, and index 0 stays unset.
        ' ReDim without Preserve also throws away the previous model's entries in this shared
        ' array.
        ReDim FreqPresets(94)
        sys = New clsSystem
        ' The limits match the first and last preset exactly: 770.125 is channel 64-01 and 781.875
        ' is channel 65-47.
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh

        ' intpos is not reset between the two loops, so group 64 fills slots 1 to 47 and group 65
        ' picks up at 48 and ends at 94, the array's upper bound.
        intpos = 1
        For i = 1 To 47
            ' Group 64 runs from 770.125 to 770.125 + 46 * 0.125 = 775.875.
            sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
            ' "0#" pads the number to two digits, giving labels 64-01 through 64-47.
            FreqPresets(intpos).Ch = "64-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        ' The counter i restarts at 1 here, giving labels 65-01 to 65-47, while intpos keeps
        ' running from 48.
        For i = 1 To 47
            ' Group 65 starts from its own fixed base, not where group 64 ended, so 776.000 is not
            ' a preset. 776.125 + 46 * 0.125 = 781.875 ends exactly at the upper limit.
            sglFreq = 776.125 + (i - 1) * sglStepCorrected
            FreqPresets(intpos).Ch = "65-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        ' Make, Model and Range together name the model, and Range holds the two group numbers
        ' used as the channel label prefixes.
        sys.Make = "Sony"
        sys.Model = "WR"
        sys.Range = "64/65"
        ' FreqStep records 0.125, the spacing inside a group. Across the group boundary the gap is
        ' two steps.
        sys.FreqStep = sglStepCorrected
        ' This is a fixed literal, so the model gets the same Guid every time the presets are
        ' built.
        sys.Guid = New Guid("{E180DB24-1BEF-4c61-A9F5-D23BE867E5E6}")
        ' LoadPresets is called only after FreqPresets holds all of this model's channels. The
        ' next routine's ReDim replaces the shared array.
        sys.LoadPresets()
        sys.IsPrebuilt = True
        ' The object joins PresetModels only after every property has been set and LoadPresets has
        ' run.
        PresetModels.Add(sys)
        ' This clears only the local reference. The object stays in PresetModels.
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Uses the same two-group layout as Sony_64_65, moved up by 12 (782.125 - 770.125), with
    ''' groups 66 and 67 and its own Guid.
    ''' </summary>
    Public Sub Sony_66_67()

        Dim i As Integer
        Dim intpos As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single
        Dim sglFreq As Single

        ' 782.125 sits 0.25 above Sony_64_65's last preset, 781.875, so the two models' presets do
        ' not overlap.
        sglFreqLow = 782.125
        sglFreqHigh = 793.875
        sglStepCorrected = 0.125

        ' Uses the same 94-slot layout with index 0 unset, and the previous routine's entries are
        ' dropped here.
        ReDim FreqPresets(94)
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh

        ' As in Sony_64_65, intpos runs on from 48 into the second loop.
        intpos = 1
        For i = 1 To 47
            ' Group 66 covers 782.125 to 787.875.
            sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
            FreqPresets(intpos).Ch = "66-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        ' Group 67's base is again fixed, so 788.000 (787.875 + 0.125) is not a preset.
        For i = 1 To 47
            ' Group 67 covers 788.125 to 793.875 and ends at the upper limit.
            sglFreq = 788.125 + (i - 1) * sglStepCorrected
            FreqPresets(intpos).Ch = "67-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        sys.Make = "Sony"
        sys.Model = "WR"
        sys.Range = "66/67"
        sys.FreqStep = sglStepCorrected
        ' Every routine in this module uses a different Guid literal.
        sys.Guid = New Guid("{3B62571B-55A2-466f-8D19-D4900AF0DDDD}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Uses the third Sony layout, another 12 up, with groups 68 and 69 running from 794.125 to
    ''' 805.875.
    ''' </summary>
    Public Sub Sony_68_69()

        Dim i As Integer
        Dim intpos As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single
        Dim sglFreq As Single

        ' 794.125 is 0.25 above Sony_66_67's top of 793.875, following the same pattern.
        sglFreqLow = 794.125
        sglFreqHigh = 805.875
        sglStepCorrected = 0.125

        ReDim FreqPresets(94)
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh

        intpos = 1
        For i = 1 To 47
            ' Group 68 covers 794.125 to 799.875.
            sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
            FreqPresets(intpos).Ch = "68-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        For i = 1 To 47
            ' Group 69 covers 800.125 to 805.875 and ends at the upper limit.
            sglFreq = 800.125 + (i - 1) * sglStepCorrected
            FreqPresets(intpos).Ch = "69-" & Format(i, "0#")
            FreqPresets(intpos).Freq = sglFreq
            intpos = intpos + 1
        Next i

        sys.Make = "Sony"
        sys.Model = "WR"
        sys.Range = "68/69"
        sys.FreqStep = sglStepCorrected
        sys.Guid = New Guid("{8BC67FC4-26B3-4053-9E86-F5E1BCB75113}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        ' Basic_Edition is set only on some models in this module. The rest leave it at its
        ' initial value.
        sys.Basic_Edition = True
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the Telex BTR-800 "2 RX" model. Unlike the Sony routines, the array size comes from
    ''' the range and step, only frequencies are filled, and there is a single channel sequence with
    ''' no group labels.
    ''' </summary>
    Public Sub BTR_800_2_RX()

        ' In VB.NET, "Dim intpos, i As Integer" makes both variables Integer, and the Single line
        ' below makes all three Single.
        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 632.1
        sglFreqHigh = 649.9
        ' 0.025 has no exact Single value, so the stored step and each computed frequency can
        ' differ from the decimal figure in their last digits.
        sglStepCorrected = 0.025

        ' If any step fails, a message box shows i, intpos and sglFreq at that point. The model is
        ' then not added to PresetModels, and the routine returns normally.
        Try
            ' The bound is (649.9 - 632.1) / 0.025 + 1 = 713. Single arithmetic may land just off
            ' 713, but converting to Integer rounds to the nearest value instead of truncating, so
            ' the array still gets indices 0 to 713.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            ' The clsSystem is made after the ReDim, so if sizing the array throws, sys is still
            ' Nothing.
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            ' intpos starts at 1 and rises with i, and the message box reports both.
            intpos = 1

            ' Index 0 is never filled. Channels sit in 1 through the upper bound, and intpos
            ' always equals i.
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' Each frequency is worked out from the low limit instead of by adding the step
                ' again and again, so Single rounding does not build up. For example, i = 713
                ' gives 632.1 + 712 * 0.025 = 649.9, the upper limit.
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                ' Ch is never set in the BTR routines, so each element's Ch keeps what the fresh
                ' ReDim gave it. The Sony routines, by contrast, label every slot.
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "2 RX"
            ' FreqStep here is 0.025, the same spacing used to size the array and to space the
            ' channels.
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{C63E933E-1781-4c52-9E2D-59E869EDB8C4}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            sys.Basic_Edition = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the BTR-800 "A TX" model with the same sizing and fill as BTR_800_2_RX, but indexes
    ''' slots with the loop counter alone.
    ''' </summary>
    Public Sub BTR_800_A_TX()

        Dim inti As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single

        ' 518.1 to 535.9 is the same 17.8 span as the RX routines, so the bound comes out at 713
        ' as well.
        sglFreqLow = 518.1
        sglFreqHigh = 535.9
        sglStepCorrected = 0.025

        ' There is no Try here, so an exception goes straight to the caller. The bound is (535.9 -
        ' 518.1) / 0.025 + 1 = 713.
        ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
        ' sys is made after sizing, so an exception in the ReDim leaves PresetModels unchanged.
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh
        ' For this one-dimensional array, UBound returns the same bound as GetUpperBound(0). Slots
        ' 1 to 713 are filled, and index 0 stays unset.
        For inti = 1 To UBound(FreqPresets)
            ' The last slot gets 518.1 + 712 * 0.025 = 535.9.
            FreqPresets(inti).Freq = sglFreqLow + (inti - 1) * sglStepCorrected
        Next inti

        sys.Make = "Telex"
        sys.Model = "BTR-800"
        sys.Range = "A TX"
        sys.FreqStep = sglStepCorrected
        sys.Guid = New Guid("{CFCD689D-9028-47b6-9CA5-851401E19FA1}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        sys.Basic_Edition = True
        ' This routine differs from BTR_800_2_RX only in its range, names and Guid, and in how
        ' errors travel.
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "4 RX" model the same way as BTR_800_2_RX. It starts 0.2 above BTR_800_3_RX's
    ''' 667.9, so 1, 2, 3 and 4 RX form back-to-back 17.8-wide blocks from 614.1 to 685.9.
    ''' </summary>
    Public Sub BTR_800_4_RX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 668.1
        sglFreqHigh = 685.9
        sglStepCorrected = 0.025

        Try
            ' This uses the same 713-channel layout as BTR_800_2_RX, from 668.1 to 685.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' The loop ends at i = 713, giving 668.1 + 712 * 0.025 = 685.9.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "4 RX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{6B40EB43-FEF2-4993-B733-E401233A5735}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            sys.Basic_Edition = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "B TX" model like BTR_800_A_TX. Its 536.1 start is 0.2 above A TX's top of 535.9,
    ''' and C TX continues the same way from 554.1.
    ''' </summary>
    Public Sub BTR_800_B_TX()

        Dim inti As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single

        sglFreqLow = 536.1
        sglFreqHigh = 553.9
        sglStepCorrected = 0.025

        ' This gives 713 channels from 536.1 to 553.9. An exception here is not caught.
        ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh
        ' Slots 1 to 713 are filled, and slot 713 gets 536.1 + 712 * 0.025 = 553.9.
        For inti = 1 To UBound(FreqPresets)
            FreqPresets(inti).Freq = sglFreqLow + (inti - 1) * sglStepCorrected
        Next inti

        sys.Make = "Telex"
        sys.Model = "BTR-800"
        sys.Range = "B TX"
        sys.FreqStep = sglStepCorrected
        sys.Guid = New Guid("{99EFECE9-4812-414c-8BB9-3B3C032CB5C0}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        sys.Basic_Edition = True
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "6 RX" model like BTR_800_2_RX, over 704.1 to 721.9.
    ''' </summary>
    Public Sub BTR_800_6_RX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 704.1
        sglFreqHigh = 721.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 704.1 to 721.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' intpos and i stay equal on every pass, so slot i holds 704.1 + (i - 1) * 0.025.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "6 RX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{9D7CA891-03FC-4bf8-965A-4A100002F42E}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            sys.Basic_Edition = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "C TX" model like BTR_800_A_TX, over 554.1 to 571.9, with errors going to the
    ''' caller.
    ''' </summary>
    Public Sub BTR_800_C_TX()

        Dim inti As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single

        sglFreqLow = 554.1
        sglFreqHigh = 571.9
        sglStepCorrected = 0.025

        ' This gives 713 channels from 554.1 to 571.9. An exception here is not caught.
        ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh
        ' Slot 1 is 554.1 and slot 713 is 554.1 + 712 * 0.025 = 571.9.
        For inti = 1 To UBound(FreqPresets)
            FreqPresets(inti).Freq = sglFreqLow + (inti - 1) * sglStepCorrected
        Next inti

        sys.Make = "Telex"
        sys.Model = "BTR-800"
        sys.Range = "C TX"
        sys.FreqStep = sglStepCorrected
        sys.Guid = New Guid("{ADB3CC90-F495-4570-96B4-03D165A77946}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        sys.Basic_Edition = True
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "88 RX" model like BTR_800_2_RX, over 470.1 to 487.9. Its upper part overlaps
    ''' BTR_800_F_TX, whose range starts at 482.1.
    ''' </summary>
    Public Sub BTR_800_88_RX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 470.1
        sglFreqHigh = 487.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 470.1 to 487.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' The last slot gets 470.1 + 712 * 0.025 = 487.9.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "88 RX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{2AA03322-762F-49e8-B11C-566560BE878F}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            sys.Basic_Edition = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "E TX" model like BTR_800_A_TX, over 590.1 to 607.9, with no Try.
    ''' </summary>
    Public Sub BTR_800_E_TX()

        Dim inti As Integer
        Dim sys As clsSystem
        Dim sglFreqLow As Single
        Dim sglFreqHigh As Single
        Dim sglStepCorrected As Single

        sglFreqLow = 590.1
        sglFreqHigh = 607.9
        sglStepCorrected = 0.025

        ' This gives 713 channels from 590.1 to 607.9. An exception here is not caught.
        ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
        sys = New clsSystem
        sys.LowerRangeLimit = sglFreqLow
        sys.UpperRangeLimit = sglFreqHigh
        ' Slot 713 gets 590.1 + 712 * 0.025 = 607.9.
        For inti = 1 To UBound(FreqPresets)
            FreqPresets(inti).Freq = sglFreqLow + (inti - 1) * sglStepCorrected
        Next inti

        sys.Make = "Telex"
        sys.Model = "BTR-800"
        sys.Range = "E TX"
        sys.FreqStep = sglStepCorrected
        sys.Guid = New Guid("{80166B4F-F346-4617-AD64-071B77CC61DE}")
        sys.LoadPresets()
        sys.IsPrebuilt = True
        sys.Basic_Edition = True
        PresetModels.Add(sys)
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Builds the "F TX" model like BTR_800_2_RX, but without setting Basic_Edition.
    ''' </summary>
    Public Sub BTR_800_F_TX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 482.1
        sglFreqHigh = 499.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 482.1 to 499.9, all inside BTR_1_F's range of 482.0 to
            ' 500.0.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "F TX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{A01303AD-47BB-4944-A1FB-12B3779DE877}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            ' From here to the end of the module, no routine sets Basic_Edition. Among the BTR-800
            ' models, F TX, H TX, 1 RX and 3 RX leave it at its initial value.
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "H TX" model over 500.1 to 517.9, in the same way as BTR_800_F_TX. It starts 0.2
    ''' above F TX's 499.9 and lies inside BTR_1_H's range of 500.0 to 518.0.
    ''' </summary>
    Public Sub BTR_800_H_TX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 500.1
        sglFreqHigh = 517.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 500.1 to 517.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' Slot 713 gets 500.1 + 712 * 0.025 = 517.9.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "H TX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{C4E842E5-E388-4813-9524-366E6C36DF94}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "1 RX" model over 614.1 to 631.9. Its top is 0.2 below BTR_800_2_RX's start of
    ''' 632.1.
    ''' </summary>
    Public Sub BTR_800_1_RX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 614.1
        sglFreqHigh = 631.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 614.1 to 631.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "1 RX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{6D41621C-C126-4e3c-BF10-1DA7B30B9536}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "3 RX" model over 650.1 to 667.9, filling the block between 2 RX and 4 RX.
    ''' </summary>
    Public Sub BTR_800_3_RX()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 650.1
        sglFreqHigh = 667.9
        sglStepCorrected = 0.025

        Try
            ' This gives 713 channels from 650.1 to 667.9.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' The last pass, i = 713, gives 650.1 + 712 * 0.025 = 667.9.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Make = "Telex"
            sys.Model = "BTR-800"
            sys.Range = "3 RX"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{50F2EE51-8492-4dcb-A7D4-56BC038986FF}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the Telex BTR-1 "F" model. It spaces channels like the BTR-800 routines but starts on
    ''' a whole value and covers an 18-wide range, giving 721 channels. It also sets four extra
    ''' properties on the clsSystem before LoadPresets.
    ''' </summary>
    Public Sub BTR_1_F()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 482.0
        sglFreqHigh = 500.0
        sglStepCorrected = 0.025

        Try
            ' (500.0 - 482.0) / 0.025 + 1 = 721, so there are 721 channels from 482.000 to 500.000
            ' inclusive.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' i = 721 is the last pass and gives 482.0 + 720 * 0.025 = 500.0, the upper limit.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            ' Only the BTR-1 routines set these four margins here. Every other model keeps
            ' whatever values clsSystem starts with.
            sys.Bandwidth = 0.399
            ' These values are set before LoadPresets is called, and BTR_1_H uses the same four.
            sys.IM3 = 0.269
            sys.IM3tx3 = 0.199
            sys.IM5 = 0.199

            sys.Make = "Telex"
            sys.Model = "BTR-1"
            sys.Range = "F"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{D2A68C06-87DA-4673-A220-6328C9B30664}")
            sys.LoadPresets()
            sys.IsPrebuilt = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the BTR-1 "H" model the same way as BTR_1_F, 18 higher, with the same four extra
    ''' values.
    ''' </summary>
    Public Sub BTR_1_H()

        Dim intpos, i As Integer
        Dim sglFreqLow, sglFreqHigh, sglStepCorrected As Single
        Dim sglFreq As Single
        Dim sys As clsSystem

        sglFreqLow = 500.0
        sglFreqHigh = 518.0
        sglStepCorrected = 0.025

        Try
            ' Covers 500.0 to 518.0 in 721 channels. The lower limit equals BTR_1_F's upper limit,
            ' so 500.000 is a preset in both models.
            ReDim FreqPresets(((sglFreqHigh - sglFreqLow) / sglStepCorrected + 1))
            sys = New clsSystem
            sys.LowerRangeLimit = sglFreqLow
            sys.UpperRangeLimit = sglFreqHigh

            intpos = 1

            ' The last pass, i = 721, gives 500.0 + 720 * 0.025 = 518.0.
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglFreqLow + (i - 1) * sglStepCorrected
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next i

            sys.Bandwidth = 0.399
            sys.IM3 = 0.269
            sys.IM3tx3 = 0.199
            sys.IM5 = 0.199

            sys.Make = "Telex"
            sys.Model = "BTR-1"
            sys.Range = "H"
            sys.FreqStep = sglStepCorrected
            sys.Guid = New Guid("{7B444089-E364-416d-AB06-05A15997C982}")
            sys.LoadPresets()
            ' Like BTR_1_F, this model sets IsPrebuilt but leaves Basic_Edition untouched.
            sys.IsPrebuilt = True
            PresetModels.Add(sys)
            sys = Nothing
        Catch ex As Exception : MsgBox("i=" & i & vbCrLf & "intpos=" & intpos & vbCrLf & "sglFreq=" & sglFreq & vbCrLf & "Error" & ex.Message(), vbOKOnly, "Exception")
        End Try

    End Sub

End Module
End Namespace
