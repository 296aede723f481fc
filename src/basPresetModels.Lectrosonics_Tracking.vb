' Builds the prebuilt "Lectro" "Tracking" system models, one for each frequency block, and appends
' each one to the PresetModels collection. Each method creates a clsSystem and sets its lower
' limit, upper limit and step. It then refills the shared FreqPresets array with every channel
' from the lower limit to the upper limit, sets the identity fields, calls LoadPresets and adds
' the system. FreqPresets is resized without Preserve on every call, so these methods must run one
' at a time. When they finish, the array holds only the last block built.
Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Block 24 covers 614.4 to 639.975 in steps of 0.025.
    ''' </summary>
    Public Sub Lectro_Tracking_blk24()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 614.4
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 639.975
        mySystem.FreqStep = StepFreq
        ' (639.975 - 614.4) / 0.025 = 1023 steps. CInt rounds to the nearest integer, so a Single
        ' result such as 1022.9999 still gives 1023. Adding 1 makes the upper bound 1024, so slots
        ' 1 to 1024 are used and slot 0 is never written by the loop.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            ' Slot i holds step i - 1, so slot 1 is 614.4 and slot 1024 is 614.4 + 1023 × 0.025 =
            ' 639.975. The sum is done in Single, so each value is the nearest Single rather than
            ' an exact decimal.
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 24"
            .Color = Color.Yellow
            ' Each block uses its own fixed Guid literal, so every prebuilt model keeps the same
            ' identity on every run.
            .Guid = New Guid("{AA544247-919F-441b-A855-FE2B9C15A109}")
            ' This call comes after FreqPresets has been rebuilt for this block, and before
            ' IsPrebuilt and Basic_Edition are set and the system is added.
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        ' This clears only the local variable; the entry already added to PresetModels is
        ' unaffected.
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk25()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 640.0
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 665.575
        mySystem.FreqStep = StepFreq
        ' The span is the same as block 24: 665.575 - 640 = 25.575, which gives 1023 steps and an
        ' upper bound of 1024.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            ' Slot 1 is 640.0 and slot 1024 is 665.575.
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 25"
            .Color = Color.Green
            .Guid = New Guid("{4900C91F-8A7E-4940-9157-EE647EEFB375}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk26()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 665.6
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 691.175
        mySystem.FreqStep = StepFreq
        ' 691.175 - 665.6 = 25.575, which again gives 1024 slots.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 26"
            .Color = Color.Blue
            .Guid = New Guid("{6393FA35-B0D6-4758-96C2-8F701B22AF7D}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk27()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 691.2
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 716.775
        mySystem.FreqStep = StepFreq
        ' 716.775 - 691.2 = 25.575, which gives 1024 slots ending at 716.775.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 27"
            .Color = Color.Violet
            .Guid = New Guid("{D99FD117-C78A-42d7-8C90-ADCE5DED47E1}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk28()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 716.8
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 742.375
        mySystem.FreqStep = StepFreq
        ' 742.375 - 716.8 = 25.575, which gives 1024 slots ending at 742.375.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 28"
            .Color = Color.Gray
            .Guid = New Guid("{0D782A81-7F60-437a-892B-E4115D409D4C}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk29()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 742.4
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 767.975
        mySystem.FreqStep = StepFreq
        ' 767.975 - 742.4 = 25.575, which gives 1024 slots ending at 767.975.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 29"
            .Color = Color.White
            .Guid = New Guid("{017A1CDB-E21F-4db2-B947-B875299BD121}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk30()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 768.0
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 793.575
        mySystem.FreqStep = StepFreq
        ' 793.575 - 768.0 = 25.575, which gives 1024 slots ending at 793.575.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 30"
            ' Unlike blocks 24 to 29, no Color is assigned here, so this system keeps whatever
            ' Color clsSystem starts with.
            .Guid = New Guid("{95070B56-608A-4c6f-833D-BC6408742433}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing

    End Sub

    Public Sub Lectro_Tracking_blk944()
        Dim i As Integer
        Dim mySystem As clsSystem = New clsSystem()
        Dim StartFreq As Single
        Dim StepFreq As Single = 0.025
        StartFreq = 944.1
        mySystem.LowerRangeLimit = StartFreq
        mySystem.UpperRangeLimit = 951.975
        mySystem.FreqStep = StepFreq
        ' This block is narrower: (951.975 - 944.1) / 0.025 = 315 steps, so the upper bound is 316
        ' and slots 1 to 316 run from 944.1 to 951.975.
        ReDim FreqPresets(CInt((mySystem.UpperRangeLimit - StartFreq) / StepFreq) + 1)
        For i = 1 To FreqPresets.GetUpperBound(0)
            ' Slot 2 is 944.125 and slot 316 is 944.1 + 315 × 0.025 = 951.975.
            FreqPresets(i).Freq = StartFreq + (i - 1) * StepFreq
        Next

        With mySystem
            .Make = "Lectro"
            .Model = "Tracking"
            .Range = "Block 944"
            ' As in block 30, Color is left unset for this system.
            .Guid = New Guid("{7FD9ADDB-F932-496e-B443-F71C2A1908FA}")
            Call .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            ' This is the last system added here, so after all the methods have run FreqPresets
            ' holds this block's 316 frequencies.
            PresetModels.add(mySystem)
        End With
        mySystem = Nothing
    End Sub

End Module
End Namespace
