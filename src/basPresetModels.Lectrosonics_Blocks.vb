' Builds the prebuilt frequency-preset ranges for one make of equipment and appends each one to
' PresetModels. Every builder follows the same sequence. It creates a clsSystem and sets its range
' limits, fills the module-level FreqPresets array from slot 1 upward, and calls LoadPresets. It
' then sets the make, model and range strings, a fixed Guid and the IsPrebuilt and Basic_Edition
' flags, and adds the object. Because every builder ReDims the same shared FreqPresets, one
' builder's entries last only until the next builder runs.
Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Builds the standard 470.1 to 495.6 block by stepping whole numbers scaled by 10000, so the
    ''' top limit can be matched exactly. For example, 470.1 becomes 4701000, 495.6 becomes 4956000
    ''' and the 0.1 step becomes 1000.
    ''' </summary>
    Public Sub Lectro_blk470()
        Dim udtThisRange As New clsSystem   'Object to save this range
        Dim lngFreq As Long
        Dim lngFreqUbound As Long
        Dim lngFreqStep As Long
        Dim intIndex As Integer
        Dim intGroupNum As Integer
        Dim intChanNum As Integer
        ' blnDone ends both loops once the top limit has been written, so a range shorter than 256
        ' channels stops before running past the end of FreqPresets.
        Dim blnDone As Boolean = False
        ' A Single holds whole numbers exactly up to 16777216, and every scaled value in this file
        ' stays under 10 million. That keeps the equality test against lngFreqUbound exact.
        Dim fltFreq As Single
        udtThisRange.LowerRangeLimit = 470.1
        udtThisRange.UpperRangeLimit = 495.6
        ' FreqStep is set first because lngFreqStep is derived from it below. It is written again
        ' after the loop with the same 0.1.
        udtThisRange.FreqStep = 0.1
        ' Assigning to a Long rounds to the nearest whole number, which strips any binary error in
        ' the decimal limit. Here 470.1 * 10000 becomes 4701000.
        lngFreq = udtThisRange.LowerRangeLimit * 10000
        lngFreqUbound = udtThisRange.UpperRangeLimit * 10000
        lngFreqStep = udtThisRange.FreqStep * 10000
        ' The bound is CInt(255000 / 1000) + 1 = 256, so slots 1 to 256 hold all 256 channels,
        ' from "0/0" to "F/F".
        ReDim FreqPresets(0 To CInt((lngFreqUbound - lngFreq) / lngFreqStep) + 1)
        intIndex = 1            'start with elemnt 1, element 0 is reserved

        ' Group and channel each run from 0 to 15, which allows at most 256 entries. Channel
        ' numbers restart in each group while the frequency keeps climbing.
        For intGroupNum = 0 To 15    'This loop used to be a function, dimming "group,chan", fltFreq
            For intChanNum = 0 To 15
                ' This is tested before anything is written, so the pass that follows the top
                ' limit stores nothing and the index stops one past the last entry.
                If blnDone Then Exit For
                ' Within a group the value is the group start plus whole steps. For example, group
                ' 0 channel 3 is 4701000 + 3 * 1000 = 4704000, which is stored as 470.4.
                fltFreq = lngFreq + (intChanNum * lngFreqStep)
                ' Hex gives a single uppercase digit for 0 to 15, so group 10 channel 3 is
                ' labelled "A/3".
                FreqPresets(intIndex).Ch = Hex(intGroupNum) & "/" & Hex(intChanNum)
                FreqPresets(intIndex).Freq = fltFreq / 10000
                ' Only an exact match sets blnDone, so the top limit must lie a whole number of
                ' steps above the lower limit. In this block the match happens at "F/F", slot 256.
                If fltFreq = lngFreqUbound Then blnDone = True
                intIndex = intIndex + 1
            Next
            If blnDone Then Exit For
            ' The next group starts one step past the last channel written, so groups join with no
            ' gap. Group 0 ends at 4716000 and group 1 begins at 4717000, which is 471.7.
            lngFreq = fltFreq + lngFreqStep
        Next

        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 470"
        udtThisRange.FreqStep = lngFreqStep / 10000
        ' A fixed Guid literal gives this prebuilt range the same identity every time it is built.
        Dim g As New Guid("{7E7CDA44-8F95-4c1a-AEDC-B1F804DF3A5D}")
        udtThisRange.Guid = g
        ' LoadPresets runs only after FreqPresets holds this block's entries, and before any later
        ' builder ReDims the array.
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        ' This clears only the local variable. The object passed to PresetModels.add is not
        ' affected.
        udtThisRange = Nothing
    End Sub

    ''' <summary>
    ''' Builds a full 16-by-16 block from limits already scaled by 10000. There is no early exit, so
    ''' the limits must span exactly 255 steps: 5119000 - 4864000 = 255000, which is 255 steps of
    ''' 1000.
    ''' </summary>
    Public Sub Lectro_blk19()
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 4864000 '486.4 * 10000
        ' upperBand is used only to set UpperRangeLimit. The loop ends by count, not by comparing
        ' against this value.
        upperBand = 5119000 '511.9 * 10000
        freqStep = 1000     '.1 * 10000
        ' Bounds of 0 To 256 fit 256 entries in slots 1 to 256. Every full 16-by-16 block below
        ' uses this same fixed size.
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        ' The limits are stored before the loop because lowerBand is then reused as each group's
        ' running start and no longer holds the lower limit. The "/" operator yields a Double, so
        ' 4864000 / 10000 stores 486.4.
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            ' After group 0 this gives 4864000 + 15000 + 1000 = 4880000, so group 1 channel 0 is
            ' 488.0.
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 19"
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{D8F8B638-E209-4025-A855-97B139A5F889}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, starting at 512.0, one step above the previous block's
    ''' last entry of 511.9. The last entry "F/F" is 5120000 + 255 * 1000 = 5375000, which is 537.5.
    ''' </summary>
    Public Sub Lectro_blk20()
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 5120000 '512 * 10000
        upperBand = 5375000 '537.5 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 20"
        ' Not every builder sets Color. Those that skip it leave whatever value a new clsSystem
        ' starts with.
        udtThisRange.Color = Color.Black
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{D205DD98-90C4-4b99-B0DD-703DD679F05C}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 537.6 to 5376000 + 255000 = 5631000, which is
    ''' 563.1.
    ''' </summary>
    Public Sub Lectro_blk21()
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 5376000 '537.6 * 10000
        upperBand = 5631000 '563.1 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 21"
        udtThisRange.Color = Color.Brown
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{92EE29DB-DD5D-4186-845F-1AFEC44FF6B6}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 563.2 to 5632000 + 255000 = 5887000, which is
    ''' 588.7.
    ''' </summary>
    Public Sub Lectro_blk22()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 5632000 '563.2 * 10000
        upperBand = 5887000 '588.7 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 22"
        udtThisRange.Color = Color.Red
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{CB9030EC-74DD-452b-9E05-DAF78C560139}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Generates 192 channels from 588.8 to 607.9, then appends three fixed entries up to 614.3.
    ''' This leaves a gap in both the labels and the frequencies.
    ''' </summary>
    Public Sub Lectro_blk23()    'Official 2011 list
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 5888000 '588.8 * 10000
        upperBand = 6079000 '607.9 * 10000
        freqStep = 1000     '.1 * 10000

        ' The bound is CInt(191000 / 1000) + 4 = 195. That holds 192 generated entries in slots 1
        ' to 192 plus three fixed entries in slots 193 to 195.
        ReDim FreqPresets(0 To CInt((upperBand - lowerBand) / freqStep) + 4)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                ' The exit is needed because only 192 channels fit below upperBand. Groups 0 to B
                ' fill slots 1 to 192 and end at "B/F" = 6079000. Each pass for groups C to F
                ' stops on its first channel without writing anything.
                If fltFreq > upperBand Then Exit For
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            ' In the empty groups this still moves lowerBand up one step per group. Each later
            ' group still exits on its first channel, because lowerBand only grows.
            lowerBand = fltFreq + freqStep
        Next
        'Need to add extra entries at end. Index is currently set at the last index
        FreqPresets(index).Ch = "F/D"
        ' index is 193 here, which is the first unused slot. The three fixed entries therefore
        ' fill 193, 194 and 195, and the labels jump from "B/F" (607.9) straight to "F/D" (614.1).
        FreqPresets(index).Freq = 614.1
        index = index + 1
        FreqPresets(index).Ch = "F/E"
        FreqPresets(index).Freq = 614.2
        index = index + 1
        FreqPresets(index).Ch = "F/F"
        FreqPresets(index).Freq = 614.3
        ' The limit is raised only after the loop, because the loop's cut-off needed 607.9 while
        ' the stored range must cover the fixed entries up to 614.3.
        udtThisRange.UpperRangeLimit = 614.3
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 23"
        udtThisRange.Color = Color.Orange
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{2E400C2D-4FE2-4f2e-9E0A-02A385744DD9}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern. It starts at 614.4, one step above the previous block's
    ''' last fixed entry, and ends at 6144000 + 255000 = 6399000, which is 639.9.
    ''' </summary>
    Public Sub Lectro_blk24()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 6144000 '614.4 * 10000
        upperBand = 6399000 '639.9 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 24"
        udtThisRange.Color = Color.Yellow
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{7B9A0CE9-EB7C-4d81-A41C-7550537093EA}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 640.0 to 6400000 + 255000 = 6655000, which is
    ''' 665.5.
    ''' </summary>
    Public Sub Lectro_blk25()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 6400000 '640.0 * 10000
        upperBand = 6655000 '665.5 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 25"
        udtThisRange.Color = Color.Green
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{9F0A938B-51D7-40cf-904F-7030C7DD790B}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 665.6 to 6656000 + 255000 = 6911000, which is
    ''' 691.1.
    ''' </summary>
    Public Sub Lectro_blk26()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 6656000 '665.6 * 10000
        upperBand = 6911000 '691.1 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 26"
        udtThisRange.Color = Color.Blue
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{527D0862-E75A-4340-8009-76300010E6A9}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 691.2 to 6912000 + 255000 = 7167000, which is
    ''' 716.7.
    ''' </summary>
    Public Sub Lectro_blk27()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 6912000 '691.2 * 10000
        upperBand = 7167000 '716.7 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 27"
        udtThisRange.Color = Color.Violet
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{1DDA8FA7-26B2-439b-A88B-6E87524EFD38}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 716.8 to 7168000 + 255000 = 7423000, which is
    ''' 742.3.
    ''' </summary>
    Public Sub Lectro_blk28()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 7168000 '716.8 * 10000
        upperBand = 7423000 '742.3 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 28"
        udtThisRange.Color = Color.Gray
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{74D2BD06-ACB2-4ccf-AF9C-0558C20F35FD}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 742.4 to 7424000 + 255000 = 7679000, which is
    ''' 767.9.
    ''' </summary>
    Public Sub Lectro_blk29()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 7424000 '742.4 * 10000
        upperBand = 7679000 '767.9 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 29"
        udtThisRange.Color = Color.White
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{01229B6C-F68A-4fb5-B80F-9D8F24727343}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same 256-entry pattern, from 768.0 to 7680000 + 255000 = 7935000, which is
    ''' 793.5. No Color is set.
    ''' </summary>
    Public Sub Lectro_blk30()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim lowerBand As Long
        Dim upperBand As Long
        Dim freqStep As Long
        Dim index As Integer
        Dim group, chan As Integer
        Dim fltFreq As Single
        lowerBand = 7680000 '768.0 * 10000
        upperBand = 7935000 '793.5 * 10000
        freqStep = 1000     '.1 * 10000
        ReDim FreqPresets(0 To 256)
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = lowerBand / 10000
        udtThisRange.UpperRangeLimit = upperBand / 10000
        index = 1                'start with elemnt 1, element 0 is reserved
        For group = 0 To 15
            For chan = 0 To 15
                fltFreq = lowerBand + (chan * freqStep)
                FreqPresets(index).Ch = Hex(group) & "/" & Hex(chan)
                FreqPresets(index).Freq = fltFreq / 10000
                index = index + 1
            Next
            lowerBand = fltFreq + freqStep
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 30"
        udtThisRange.FreqStep = freqStep / 10000
        Dim g As New Guid("{DCF857CA-37CB-4d93-848D-D9FB46CEA27A}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub


    ''' <summary>
    ''' Uses the same scaled stepping and early stop as the 470.1 block. Here the stop actually cuts
    ''' the range short, because 944.1 to 951.9 holds only 79 channels.
    ''' </summary>
    Public Sub Lectro_blk944()  'Official list as of 8/27/09
        Dim udtThisRange As New clsSystem   'Object to save this range
        Dim lngFreq As Long
        Dim lngFreqUbound As Long
        Dim lngFreqStep As Long
        Dim intIndex As Integer
        Dim intGroupNum As Integer
        Dim intChanNum As Integer
        Dim blnDone As Boolean = False
        Dim fltFreq As Single
        udtThisRange.LowerRangeLimit = 944.1
        udtThisRange.UpperRangeLimit = 951.9
        udtThisRange.FreqStep = 0.1

        lngFreq = udtThisRange.LowerRangeLimit * 10000
        lngFreqUbound = udtThisRange.UpperRangeLimit * 10000
        lngFreqStep = udtThisRange.FreqStep * 10000
        ' The bound is CInt(78000 / 1000) + 1 = 79, so slots 1 to 79 hold every channel and
        ' nothing is left over.
        ReDim FreqPresets(0 To CInt((lngFreqUbound - lngFreq) / lngFreqStep) + 1)
        intIndex = 1            'start with elemnt 1, element 0 is reserved

        For intGroupNum = 0 To 15    'This loop used to be a function, dimming "group,chan", fltFreq
            For intChanNum = 0 To 15
                If blnDone Then Exit For
                fltFreq = lngFreq + (intChanNum * lngFreqStep)
                FreqPresets(intIndex).Ch = Hex(intGroupNum) & "/" & Hex(intChanNum)
                FreqPresets(intIndex).Freq = fltFreq / 10000
                ' Groups 0 to 3 fill slots 1 to 64 and end at 950.4. Group 4 starts at 950.5, and
                ' channel E (slot 79) reaches 9519000, which sets blnDone. The pass for channel F
                ' and the outer loop then both exit.
                If fltFreq = lngFreqUbound Then blnDone = True
                intIndex = intIndex + 1
            Next
            If blnDone Then Exit For
            lngFreq = fltFreq + lngFreqStep
        Next

        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Standard"
        udtThisRange.Range = "Block 944"
        udtThisRange.FreqStep = lngFreqStep / 10000
        Dim g As New Guid("{8E4AF585-B53F-4107-8AE1-373E7DFBF5F1}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub

    ''' <summary>
    ''' Lists four fixed frequencies inside 902 to 928 instead of generating them. The ReDim bound
    ''' of 4 must therefore match the highest slot written below.
    ''' </summary>
    Public Sub Lectro_D4_Quad()
        Dim udtThisRange As New clsSystem   'Object to save this range
        'Set some traits
        udtThisRange.LowerRangeLimit = 902
        udtThisRange.UpperRangeLimit = 928
        ReDim FreqPresets(0 To 4)
        'Set frequencies
        FreqPresets(1).Ch = "Ch 1"
        ' Adjacent channels are 4.608 apart, except from 916.992 to 923.904, which is 6.912 apart.
        FreqPresets(1).Freq = 907.776
        FreqPresets(2).Ch = "Ch 2"
        FreqPresets(2).Freq = 912.384
        FreqPresets(3).Ch = "Ch 3"
        FreqPresets(3).Freq = 916.992
        FreqPresets(4).Ch = "Ch 4"
        FreqPresets(4).Freq = 923.904
        ' The intermodulation fields and FreqStep are all given -1 here, which none of the stepped
        ' builders set.
        udtThisRange.Bandwidth = 3.999
        udtThisRange.IM3 = -1
        udtThisRange.IM3tx3 = -1
        udtThisRange.IM5 = -1
        udtThisRange.IM7 = -1
        udtThisRange.FreqStep = -1
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "D4"
        udtThisRange.Range = "4 Channel"
        Dim g As New Guid("{05018E0F-0F20-4c33-8A14-62EBD93C664B}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Lists eight fixed frequencies inside 902 to 928. The ReDim bound of 8 matches the last slot
    ''' written.
    ''' </summary>
    Public Sub Lectro_D4_Dual()
        Dim udtThisRange As New clsSystem   'Object to save this range
        'Set some traits
        udtThisRange.LowerRangeLimit = 902
        udtThisRange.UpperRangeLimit = 928
        ReDim FreqPresets(0 To 8)
        'Set frequencies
        FreqPresets(1).Ch = "Ch 1"
        ' Channels are 2.304 apart, except the step from Ch 6 (918.144) to Ch 7 (922.752), which
        ' is 4.608.
        FreqPresets(1).Freq = 906.624
        FreqPresets(2).Ch = "Ch 2"
        FreqPresets(2).Freq = 908.928
        FreqPresets(3).Ch = "Ch 3"
        FreqPresets(3).Freq = 911.232
        FreqPresets(4).Ch = "Ch 4"
        FreqPresets(4).Freq = 913.536
        FreqPresets(5).Ch = "Ch 5"
        FreqPresets(5).Freq = 915.84
        FreqPresets(6).Ch = "Ch 6"
        FreqPresets(6).Freq = 918.144
        FreqPresets(7).Ch = "Ch 7"
        FreqPresets(7).Freq = 922.752
        FreqPresets(8).Ch = "Ch 8"
        FreqPresets(8).Freq = 925.056
        udtThisRange.Bandwidth = 1.999
        udtThisRange.IM3 = -1
        udtThisRange.IM3tx3 = -1
        udtThisRange.IM5 = -1
        udtThisRange.IM7 = -1
        udtThisRange.FreqStep = -1
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "D4"
        udtThisRange.Range = "2 Channel"
        Dim g As New Guid("{8E85687F-82FA-4f2a-A20B-DD04C52CA11D}")
        udtThisRange.Guid = g
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub

    ''' <summary>
    ''' Fills a plain list at 0.025 spacing from 470.1 to 495.6. It uses no scaling and no
    ''' group/channel labels.
    ''' </summary>
    Public Sub Lectro_Tracking_blk470()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 470.1
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 495.6
        udtThisRange.FreqStep = fltFreqStep
        ' The bound is CInt((495.6 - 470.1) / 0.025) + 1 = 1020 + 1 = 1021. CInt rounds to the
        ' nearest whole number, so a quotient a hair under 1020 from floating-point error still
        ' gives 1020.
        ReDim FreqPresets(0 To CInt((udtThisRange.UpperRangeLimit - fltFreqLowerLimit) / fltFreqStep) + 1)
        ' Only Freq is written here. Ch keeps the default held by the freshly dimensioned element.
        For index = 1 To UBound(FreqPresets)
            ' Each value is computed from its index instead of by adding the step repeatedly, so
            ' rounding error does not build up. Slot 1 is 470.1 and slot 1021 is 470.1 + 1020 *
            ' 0.025 = 495.6.
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 470"
        NewGuid = New Guid("{13AAAC49-2800-4d2a-A323-B52B3BD85F05}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub

    ''' <summary>
    ''' Same plain 0.025 list. The upper limit of 511.975 gives 25.575 / 0.025 + 1 = 1024 entries,
    ''' the last being 486.4 + 1023 * 0.025 = 511.975.
    ''' </summary>
    Public Sub Lectro_Tracking_blk19()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 486.4
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 511.975
        udtThisRange.FreqStep = fltFreqStep
        ReDim FreqPresets(0 To CInt((udtThisRange.UpperRangeLimit - fltFreqLowerLimit) / fltFreqStep) + 1)
        For index = 1 To UBound(FreqPresets)
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 19"
        NewGuid = New Guid("{2095BF9F-1865-4d17-9BFB-F73178E8FB8F}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Same plain 0.025 list, from 512 to 537.575, which again gives 1024 entries.
    ''' </summary>
    Public Sub Lectro_Tracking_blk20()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 512
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 537.575
        udtThisRange.FreqStep = fltFreqStep
        ReDim FreqPresets(0 To CInt((udtThisRange.UpperRangeLimit - fltFreqLowerLimit) / fltFreqStep) + 1)
        For index = 1 To UBound(FreqPresets)
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 20"
        udtThisRange.Color = Color.Black
        NewGuid = New Guid("{17F2308E-D0EC-4947-932C-6043BCA51E7F}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Same plain 0.025 list, from 537.6 to 563.175, which gives 1024 entries.
    ''' </summary>
    Public Sub Lectro_Tracking_blk21()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 537.6
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 563.175
        udtThisRange.FreqStep = fltFreqStep
        ReDim FreqPresets(0 To CInt((udtThisRange.UpperRangeLimit - fltFreqLowerLimit) / fltFreqStep) + 1)
        For index = 1 To UBound(FreqPresets)
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 21"
        udtThisRange.Color = Color.Brown
        NewGuid = New Guid("{4C28E105-790F-4187-803D-1E25EC297884}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Same plain 0.025 list, from 563.2 to 588.775, which gives 1024 entries.
    ''' </summary>
    Public Sub Lectro_Tracking_blk22()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 563.2
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 588.775
        udtThisRange.FreqStep = fltFreqStep
        ReDim FreqPresets(0 To CInt((udtThisRange.UpperRangeLimit - fltFreqLowerLimit) / fltFreqStep) + 1)
        For index = 1 To UBound(FreqPresets)
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 22"
        udtThisRange.Color = Color.Red
        NewGuid = New Guid("{5FBC7BB4-ED20-4759-A11F-75795D2D2ADB}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub
    ''' <summary>
    ''' Fills the 0.025 list from 588.8 to 614.375 but leaves out 608.0 to 614.0. This matches the
    ''' gap in the standard block above, whose generated channels end at 607.9 and whose fixed
    ''' entries resume at 614.1.
    ''' </summary>
    Public Sub Lectro_Tracking_blk23()  'Official list as of 8/27/09
        Dim udtThisRange As clsSystem   'Object to save this range
        Dim index As Integer                           'Can be used as an index, freq count
        Dim fltFreqStep As Single
        Dim fltFreqLowerLimit As Single
        Dim NewGuid As Guid
        fltFreqStep = 0.025
        fltFreqLowerLimit = 588.8
        udtThisRange = New clsSystem
        udtThisRange.LowerRangeLimit = fltFreqLowerLimit
        udtThisRange.UpperRangeLimit = 614.375
        udtThisRange.FreqStep = fltFreqStep
        ' The bound is (614.375 - 588.8 - 6) / 0.025 = 783, with no + 1. The full grid would hold
        ' 1024 entries, and removing the 241 values from 608.0 to 614.0 leaves 783. This bound
        ' converts to Integer implicitly rather than through CInt.
        ReDim FreqPresets(0 To ((udtThisRange.UpperRangeLimit - fltFreqLowerLimit - 6) / fltFreqStep))
        For index = 1 To UBound(FreqPresets)
            FreqPresets(index).Freq = fltFreqLowerLimit + ((index - 1) * fltFreqStep)
            ' When slot 768 produces 607.975 (588.8 + 767 * 0.025), the base rises by 6.025. Slot
            ' 769 then gives 594.825 + 768 * 0.025 = 614.025, and slot 783 ends at 614.375. The
            ' jump happens only if the Single sum equals 607.975F exactly.
            If FreqPresets(index).Freq = 607.975F Then fltFreqLowerLimit = fltFreqLowerLimit + 6.025F
        Next
        udtThisRange.Make = "Lectro"
        udtThisRange.Model = "Tracking"
        udtThisRange.Range = "Block 23"
        udtThisRange.Color = Color.Orange
        NewGuid = New Guid("{B69D3DCF-8849-4b6b-AB7B-BCABB3D77A9B}")
        udtThisRange.Guid = NewGuid
        udtThisRange.LoadPresets()
        udtThisRange.IsPrebuilt = True
        udtThisRange.Basic_Edition = True
        PresetModels.add(udtThisRange)
        udtThisRange = Nothing
    End Sub

End Module
End Namespace
