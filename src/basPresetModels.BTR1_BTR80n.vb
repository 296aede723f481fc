' Builds the list of prebuilt equipment models by running one Sub per frequency range. Each Sub
' sets a start, stop and step, rebuilds the shared FreqPresets array to hold every frequency from
' start to stop at that step, and creates a clsSystem carrying the range limits, step, fixed
' Bandwidth/IM3/IM3tx3/IM5 values, make, model, range label and a hard-coded GUID. It calls
' LoadPresets on that system and then adds it to PresetModels. FreqPresets is shared and every Sub
' discards and refills it, so after several calls it holds only the range built last. The first
' twelve Subs catch and display any exception; the last three have no handler and also set
' Basic_Edition.
Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Registers the range running from 518 to 536 in 0.025 steps. If anything throws before
    ''' PresetModels.add, the system is never added, the error is shown in a message box, and the
    ''' Sub returns normally, so callers cannot tell that it failed.
    ''' </summary>
    Public Sub BTR_1_A()

        ' intpos is started and advanced alongside i, so inside the loop it always equals i. Both
        ' values and sglFreq sit outside the Try so the Catch can report how far the fill loop
        ' got.
        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 518
        sglStop = 536
        sglStep = 0.025

        Try
            ' Worked numbers: (536 - 518) / 0.025 = 720, plus 1 gives 721, so the array is indexed
            ' 0 to 721. The Single result is rounded when it becomes the Integer bound, so a
            ' quotient a hair below 720 still yields 721. ReDim without Preserve drops whatever
            ' the previous Sub stored.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            ' These limits match the first and last frequencies the loop writes, so the system's
            ' range and the array's contents describe the same span.
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            ' The loop starts at 1 and leaves element 0 at its default value, so the usable
            ' presets are indices 1 through the upper bound.
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' Each frequency is computed from the index instead of adding the step to a
                ' running total, so Single rounding does not build up over 720 steps. Here i = 1
                ' gives 518 and i = 721 gives 518 + 720 * 0.025 = 536.
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "A"
            objSystem.FreqStep = sglStep
            ' Each Sub uses a different GUID literal, so a given range gets the same identifier on
            ' every run. Reusing a literal would give two models the same Guid.
            cID = New System.Guid("{ED50DC2C-1EFA-4f50-B0F3-E36C38C5E7A5}")
            objSystem.Guid = cID
            ' LoadPresets runs only after FreqPresets has been refilled and the limits and
            ' FreqStep are set. Keep it after those steps if this code is reordered.
            objSystem.LoadPresets()
            ' IsPrebuilt is set before the system goes into PresetModels, so it is never in the
            ' collection without this flag.
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            ' This clears only the local reference. The collection still holds the system.
            objSystem = Nothing
        Catch ex As Exception
            ' The text lists the loop counters and the last computed frequency so the failing step
            ' can be located, then the exception message.
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the first Sub, but for the range that starts where that one stops, 536 to 554.
    ''' </summary>
    Public Sub BTR_1_B()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 536
        sglStop = 554
        sglStep = 0.025

        Try
            ' Worked numbers: (554 - 536) / 0.025 = 720, plus 1 gives 721. Indices 1 to 721
            ' receive 536 up to 554.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "B"
            objSystem.FreqStep = sglStep
            ' This literal belongs to this range only. The other settings are shared with its
            ' neighbours, so it is the field that tells them apart.
            cID = New System.Guid("{5FE274A2-CE87-43b2-B853-0EAF5025CF11}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 554 to 572 with the same fixed values and error handling as the first Sub.
    ''' </summary>
    Public Sub BTR_1_C()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 554
        sglStop = 572
        sglStep = 0.025

        Try
            ' Worked numbers: (572 - 554) / 0.025 = 720, plus 1 gives 721 entries from 554 through
            ' 572.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' With i = 361 this gives 554 + 360 * 0.025 = 563, the midpoint of the range.
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "C"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{AF973DCE-4292-4266-AB6D-1A413FD12AB1}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 572 to 590, the last of the lettered ranges with an 18-wide span.
    ''' </summary>
    Public Sub BTR_1_D()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 572
        sglStop = 590
        sglStep = 0.025

        Try
            ' Worked numbers: (590 - 572) / 0.025 = 720, plus 1 gives an upper bound of 721. The
            ' final entry is 572 + 720 * 0.025 = 590.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "D"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{94121A74-1535-4ae2-9807-864EDF0B1D80}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 590 to 607.9, which is narrower than the lettered ranges before it, so it builds
    ''' fewer entries.
    ''' </summary>
    Public Sub BTR_1_E()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 590
        sglStop = 607.9
        sglStep = 0.025

        Try
            ' Worked numbers: (607.9 - 590) / 0.025 = 716, plus 1 gives 717. The last entry is 590
            ' + 716 * 0.025 = 607.9, which matches sglStop.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' Because 607.9 and 0.025 are not exact in Single, stored frequencies can differ
                ' from the decimal values in their last digits.
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "E"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{B44138EB-B18E-4a66-8579-BE087F5A7814}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 614.1 to 632. Its start is not the previous Sub's stop, so no preset lies between
    ''' 607.9 and 614.1.
    ''' </summary>
    Public Sub BTR_1_1()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 614.1
        sglStop = 632
        sglStep = 0.025

        Try
            ' Worked numbers: (632 - 614.1) / 0.025 = 716, plus 1 gives 717 entries. The first is
            ' 614.1 and the 717th is 614.1 + 716 * 0.025 = 632.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            ' The Range label here is a digit string rather than a letter. It is still stored as
            ' text.
            objSystem.Range = "1"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{F13C5895-D4BA-4b5a-AFD7-CB89FBC84817}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 632 to 650 with the same fixed values as the other ranges in this group.
    ''' </summary>
    Public Sub BTR_1_2()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 632
        sglStop = 650
        sglStep = 0.025

        Try
            ' Worked numbers: (650 - 632) / 0.025 = 720, plus 1 gives 721 entries from 632 to 650.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "2"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{0A00AF5C-20F5-4392-976F-643592A1CD34}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 650 to 668.
    ''' </summary>
    Public Sub BTR_1_3()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 650
        sglStop = 668
        sglStep = 0.025

        Try
            ' Worked numbers: (668 - 650) / 0.025 = 720, plus 1 gives 721. Index 2 holds 650.025.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "3"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{BEB38730-1935-45e0-A0CE-B252C2BE015D}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 668 to 686.
    ''' </summary>
    Public Sub BTR_1_4()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 668
        sglStop = 686
        sglStep = 0.025

        Try
            ' Worked numbers: (686 - 668) / 0.025 = 720, so the array is bounded at 721 and the
            ' last entry equals sglStop.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "4"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{2C2994B5-8E20-40b2-93CD-C5C4D16D426D}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 686 to 704.
    ''' </summary>
    Public Sub BTR_1_5()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 686
        sglStop = 704
        sglStep = 0.025

        Try
            ' Worked numbers: (704 - 686) / 0.025 = 720, plus 1 gives 721 entries.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "5"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{26DE7691-FB93-42f3-985A-E9E6AC92196D}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 704 to 722.
    ''' </summary>
    Public Sub BTR_1_6()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 704
        sglStop = 722
        sglStep = 0.025

        Try
            ' Worked numbers: (722 - 704) / 0.025 = 720, plus 1 gives 721. Entry 721 is 704 + 720
            ' * 0.025 = 722.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "6"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{FE6E9FCD-76CC-45ec-AEB2-982C8B36DFC7}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Registers 722 to 746, the widest span in the group, so it produces the largest array.
    ''' </summary>
    Public Sub BTR_1_7()

        Dim i As Integer, intpos As Integer, _
            sglFreq, sglStart, sglStop, sglStep As Single
        Dim objSystem As clsSystem
        Dim cID As Guid

        sglStart = 722
        sglStop = 746
        sglStep = 0.025

        Try
            ' Worked numbers: (746 - 722) / 0.025 = 960, plus 1 gives an upper bound of 961.
            ' Indices 1 to 961 hold 722 through 746.
            ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

            'Set default system perameters
            objSystem = New clsSystem
            objSystem.LowerRangeLimit = sglStart
            objSystem.UpperRangeLimit = sglStop


            intpos = 1
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' The last pass, i = 961, gives 722 + 960 * 0.025 = 746.
                sglFreq = sglStart + ((i - 1) * sglStep)
                FreqPresets(intpos).Freq = sglFreq
                intpos = intpos + 1
            Next

            'This is to set the default system values
            objSystem.Bandwidth = 0.399
            objSystem.IM3 = 0.269
            objSystem.IM3tx3 = 0.199
            objSystem.IM5 = 0.199
            objSystem.Make = "Telex"
            objSystem.Model = "BTR-1"
            objSystem.Range = "7"
            objSystem.FreqStep = sglStep
            cID = New System.Guid("{6AAEB07C-C1DF-4418-887D-6A8331AE6FF2}")
            objSystem.Guid = cID
            objSystem.LoadPresets()
            objSystem.IsPrebuilt = True
            PresetModels.add(objSystem)
            objSystem = Nothing
        Catch ex As Exception
            MsgBox("i=" & i & _
                    vbCrLf & "intpos=" & intpos & _
                    vbCrLf & "sglFreq=" & sglFreq & _
                    vbCrLf & "Error" & ex.Message, , _
                    "Exception")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the first of three ranges that use smaller fixed values and set Basic_Edition. There
    ''' is no Try block here, so an exception leaves this Sub without adding the system and reaches
    ''' the caller. By then FreqPresets may already be resized or partly filled.
    ''' </summary>
    Public Sub BTR_80n_A_TX()

        Dim i As Integer
        Dim objSystem As clsSystem
        Dim cID As Guid

        Dim sglStart, sglStop, sglStep As Single

        sglStart = 518.1
        sglStop = 535.9
        sglStep = 0.025

        ' Worked numbers: (535.9 - 518.1) / 0.025 = 712, plus 1 gives an upper bound of 713. The
        ' ends of this range sit 0.1 inside those of the first Sub.
        ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

        'Set default system perameters
        objSystem = New clsSystem
        objSystem.LowerRangeLimit = sglStart
        objSystem.UpperRangeLimit = sglStop

        ' UBound returns the same value as GetUpperBound(0) for this one-dimensional array, so the
        ' loop again covers indices 1 to the bound and leaves element 0 unused.
        For i = 1 To UBound(FreqPresets)
            ' The value is written straight from the index with no temporary. i = 713 gives 518.1
            ' + 712 * 0.025 = 535.9.
            FreqPresets(i).Freq = sglStart + ((i - 1) * sglStep)
        Next

        'This is to set the default system values
        objSystem.Bandwidth = 0.099
        objSystem.IM3 = 0.0749
        objSystem.IM3tx3 = 0.049
        objSystem.IM5 = 0.049
        objSystem.Make = "Telex"
        objSystem.Model = "BTR-80n"
        objSystem.Range = "A TX"
        objSystem.FreqStep = sglStep
        cID = New System.Guid("{57134705-FA6E-4687-A513-3F02F5434C5C}")
        objSystem.Guid = cID
        ' As in the other Subs, LoadPresets runs only after FreqPresets is refilled and the limits
        ' and step are set.
        objSystem.LoadPresets()
        objSystem.IsPrebuilt = True
        ' Only the last three Subs set Basic_Edition; the first twelve never assign it.
        objSystem.Basic_Edition = True
        PresetModels.add(objSystem)
        objSystem = Nothing

    End Sub

    ''' <summary>
    ''' Registers 536.1 to 553.9, with the same fixed values and no exception handling.
    ''' </summary>
    Public Sub BTR_80n_B_TX()

        Dim i As Integer
        Dim objSystem As clsSystem
        Dim cID As Guid

        Dim sglStart, sglStop, sglStep As Single

        sglStart = 536.1
        sglStop = 553.9
        sglStep = 0.025

        ' Worked numbers: (553.9 - 536.1) / 0.025 = 712, plus 1 gives 713 entries, the last being
        ' 553.9.
        ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

        'Set default system perameters
        objSystem = New clsSystem
        objSystem.LowerRangeLimit = sglStart
        objSystem.UpperRangeLimit = sglStop

        For i = 1 To UBound(FreqPresets)
            FreqPresets(i).Freq = sglStart + ((i - 1) * sglStep)
        Next


        'This is to set the default system values
        objSystem.Bandwidth = 0.099
        objSystem.IM3 = 0.0749
        objSystem.IM3tx3 = 0.049
        objSystem.IM5 = 0.049
        objSystem.Make = "Telex"
        objSystem.Model = "BTR-80n"
        objSystem.Range = "B TX"
        objSystem.FreqStep = sglStep
        ' A distinct literal again, so this range keeps its own identifier even though its other
        ' settings match its neighbours.
        cID = New System.Guid("{98FB8A84-AA82-4e6e-8403-A4BBB0615BC8}")
        objSystem.Guid = cID
        objSystem.LoadPresets()
        objSystem.IsPrebuilt = True
        objSystem.Basic_Edition = True
        PresetModels.add(objSystem)
        objSystem = Nothing

    End Sub

    ''' <summary>
    ''' Registers 554.1 to 571.9, the last range this module builds. Once it returns, FreqPresets
    ''' holds this range's frequencies.
    ''' </summary>
    Public Sub BTR_80n_C_TX()

        Dim i As Integer
        Dim objSystem As clsSystem
        Dim cID As Guid

        Dim sglStart, sglStop, sglStep As Single

        sglStart = 554.1
        sglStop = 571.9
        sglStep = 0.025

        ' Worked numbers: (571.9 - 554.1) / 0.025 = 712, plus 1 gives an upper bound of 713.
        ReDim FreqPresets((sglStop - sglStart) / sglStep + 1)

        'Set default system perameters
        objSystem = New clsSystem
        objSystem.LowerRangeLimit = sglStart
        objSystem.UpperRangeLimit = sglStop

        For i = 1 To UBound(FreqPresets)
            ' i = 1 gives 554.1 and i = 713 gives 554.1 + 712 * 0.025 = 571.9.
            FreqPresets(i).Freq = sglStart + ((i - 1) * sglStep)
        Next


        'This is to set the default system values
        objSystem.Bandwidth = 0.099
        objSystem.IM3 = 0.0749
        objSystem.IM3tx3 = 0.049
        objSystem.IM5 = 0.049
        objSystem.Make = "Telex"
        objSystem.Model = "BTR-80n"
        objSystem.Range = "C TX"
        objSystem.FreqStep = sglStep
        cID = New System.Guid("{B30C99F9-D700-42b4-B87C-465FD48D8F3C}")
        objSystem.Guid = cID
        objSystem.LoadPresets()
        objSystem.IsPrebuilt = True
        objSystem.Basic_Edition = True
        ' The system is added only after every property is set. Nothing in this Sub changes it
        ' after it enters the collection.
        PresetModels.add(objSystem)
        objSystem = Nothing

    End Sub

End Module
End Namespace
