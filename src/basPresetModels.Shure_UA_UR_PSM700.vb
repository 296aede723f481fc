' Builds the built-in list of Shure frequency-preset models. Each Sub fills the module-level
' FreqPresets array with channel frequencies, then configures a new clsSystem with band limits,
' tuning step, make, model, range name and a fixed Guid. It then calls LoadPresets and appends the
' system to PresetModels. FreqPresets is shared by every routine and re-dimensioned without
' Preserve before it is filled, so one routine must reach LoadPresets before another starts.
' Entries start at index 1, leaving index 0 at its default; the UHF and UHF-R routines generate
' evenly stepped grids, the PSM-700 ones list 32 channels by hand.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.Web.Services.Protocols
Namespace DRALAVIA
Partial Module basPresetModels
    ''' <summary>
    ''' Shure_UA makes 191 channels on one 0.125 MHz grid from 782.125 to 805.875, split into banks
    ''' A1 (1–95) and A2 (1–96) whose channel numbers each restart at 1.
    ''' </summary>
    Sub Shure_UA()

        ' Upper bound 191 gives slots 0 to 191; the two loops fill 1–95 and 96–191 exactly, since
        ' 95 + 96 = 191.
        ReDim FreqPresets(191)
        Dim i As Integer
        Dim sys As New clsSystem

        For i = 1 To 95
            FreqPresets(i).Ch = "A1/" & CStr(i)
            ' i=1 gives 782.125 and i=95 gives 782.125 + 94 × 0.125 = 793.875.
            FreqPresets(i).Freq = 782.125 + (i - 1) * 0.125
        Next

        For i = 1 To 96
            FreqPresets(i + 95).Ch = "A2/" & CStr(i)
            ' The offset 94 + i keeps the grid continuous with bank A1: slot 96 (i=1) is 95 steps
            ' up at 794.0, and i=96 gives 782.125 + 190 × 0.125 = 805.875, matching
            ' UpperRangeLimit.
            FreqPresets(i + 95).Freq = 782.125 + (94 + i) * 0.125
        Next

        With sys
            .LowerRangeLimit = 782.125
            .UpperRangeLimit = 805.875
            .Make = "Shure"
            .Model = "UHF"
            .Range = "UA"
            .FreqStep = 0.125
            ' This is a fixed literal, so each call gives this model the same Guid; every routine
            ' in this module uses a different one.
            Dim guid As New System.Guid("{5AD2081E-7A39-466e-9675-2BD360AFFE55}")
            .Guid = guid
            ' FreqPresets is fully filled before this call, which is passed no arguments; keep the
            ' fill above it.
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Same layout as Shure_UA on a 692.125 base, with bank A2 one channel longer (97) so the grid
    ''' reaches 716.
    ''' </summary>
    Sub Shure_UB()

        ' 95 + 97 = 192 filled slots, hence upper bound 192.
        ReDim FreqPresets(192)
        Dim i As Integer
        Dim sys As New clsSystem

        For i = 1 To 95
            FreqPresets(i).Ch = "A1/" & CStr(i)
            FreqPresets(i).Freq = 692.125 + (i - 1) * 0.125
        Next

        For i = 1 To 97
            FreqPresets(i + 95).Ch = "A2/" & CStr(i)
            ' i=97 gives 692.125 + 191 × 0.125 = 716.0, equal to UpperRangeLimit.
            FreqPresets(i + 95).Freq = 692.125 + (94 + i) * 0.125
        Next

        With sys
            .LowerRangeLimit = 692.125
            .UpperRangeLimit = 716
            .Make = "Shure"
            .Model = "UHF"
            .Range = "UB"
            .FreqStep = 0.125
            Dim guid As New System.Guid("{41BD904E-3AE3-411d-98C4-571F2369BA8B}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Shure_J4 makes 1201 channels on a 0.025 MHz grid from 554 to 584, named A1–A9 with 99 each,
    ''' then B1–B3 with 99 each and B4 with 13.
    ''' </summary>
    Sub Shure_J4()

        ' 9 × 99 + 3 × 99 + 13 = 1201 entries, filling slots 1–1201 with nothing left over.
        ReDim FreqPresets(1201)
        Dim a, i, idx As Integer
        Dim sys As New clsSystem

        With sys
            .LowerRangeLimit = 554
            .UpperRangeLimit = 584

            ' idx runs on across both naming loops, so each frequency depends only on its overall
            ' position, not on the bank name.
            For a = 1 To 9
                For i = 1 To 99
                    idx = idx + 1
                    FreqPresets(idx).Ch = "A" & CStr(a) & "/" & CStr(i)
                    ' LowerRangeLimit is read here, so it must be set before these loops; idx=891
                    ' (A9/99) gives 554 + 890 × 0.025 = 576.25.
                    FreqPresets(idx).Freq = .LowerRangeLimit + (idx - 1) * 0.025
                Next
            Next

            For a = 1 To 4
                For i = 1 To 99
                    ' At B4/14 the loop variable is forced to 99, so Next ends the inner loop and
                    ' B4 stops at channel 13; this keeps idx at 1201, where 554 + 1200 × 0.025 =
                    ' 584, the upper limit.
                    If a = 4 And i = 14 Then
                        i = 99
                    Else
                        idx = idx + 1
                        FreqPresets(idx).Ch = "B" & CStr(a) & "/" & CStr(i)
                        FreqPresets(idx).Freq = .LowerRangeLimit + (idx - 1) * 0.025
                    End If
                Next
            Next

            .Make = "Shure"
            .Model = "UHF"
            .Range = "J4"
            .FreqStep = 0.025
            Dim guid As New System.Guid("{200FD5C8-8FBC-468c-9B88-EBA424F9AF6A}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Same construction as Shure_J4 shifted to 662–692 MHz; the last entry is 662 + 1200 × 0.025 =
    ''' 692.
    ''' </summary>
    Sub Shure_M4()

        ReDim FreqPresets(1201)
        Dim a, i, idx As Integer
        Dim sys As New clsSystem

        With sys
            .LowerRangeLimit = 662
            .UpperRangeLimit = 692

            For a = 1 To 9
                For i = 1 To 99
                    idx = idx + 1
                    FreqPresets(idx).Ch = "A" & CStr(a) & "/" & CStr(i)
                    FreqPresets(idx).Freq = .LowerRangeLimit + (idx - 1) * 0.025
                Next
            Next

            For a = 1 To 4
                For i = 1 To 99
                    ' Same early stop as in Shure_J4: B4 ends at channel 13, keeping the total at
                    ' 1201.
                    If a = 4 And i = 14 Then
                        i = 99
                    Else
                        idx = idx + 1
                        FreqPresets(idx).Ch = "B" & CStr(a) & "/" & CStr(i)
                        FreqPresets(idx).Freq = .LowerRangeLimit + (idx - 1) * 0.025
                    End If
                Next
            Next

            .Make = "Shure"
            .Model = "UHF"
            .Range = "M4"
            .FreqStep = 0.025
            Dim guid As New System.Guid("{AEEB28FE-B669-4737-9B01-B2A9C096B0A4}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Shure_UR_G1 takes every 0.025 MHz step from 470 to 530 inclusive and assigns no channel
    ''' names; the other evenly spaced UHF-R routines below follow this pattern with different
    ''' bounds.
    ''' </summary>
    Sub Shure_UR_G1()

        Dim i As Integer
        Dim sys As New clsSystem

        ' stp and sta are Single, so the frequency arithmetic below runs in single precision.
        Dim stp As Single = 0.025
        Dim sta As Single = 470
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 530
            .FreqStep = stp
            ' The size is the number of steps plus one for the inclusive upper end: 60 / 0.025 =
            ' 2400, so upper bound 2401. CInt rounds to nearest, so a quotient a hair off 2400,
            ' from 0.025 not being exact in binary, still gives 2400.
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            ' The bound is read back from the array, so the fill always matches the size computed
            ' above.
            For i = 1 To FreqPresets.GetUpperBound(0)
                ' i=1 gives 470 and i=2401 gives 470 + 2400 × 0.025 = 530.
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "G1"
            Dim guid As New System.Guid("{3059E49A-53A1-406c-9706-2A108FA6926C}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 944 to 952 MHz: 8 / 0.025 = 320 steps, so 321 entries.
    ''' </summary>
    Sub Shure_UR_X1()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 944
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 952
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "X1"
            Dim guid As New System.Guid("{2E1D5DE0-CDA4-426f-A3A2-24DC514A5DAA}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 518 to 578 MHz: 60 / 0.025 = 2400 steps, so 2401 entries.
    ''' </summary>
    Sub Shure_UR_H4()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 518
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 578
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "H4"
            Dim guid As New System.Guid("{FB6A1F38-BA25-435a-8E96-82C154B58745}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 638 to 698 MHz: 2400 steps, so 2401 entries.
    ''' </summary>
    Sub Shure_UR_L3()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 638
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 698
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "L3"
            Dim guid As New System.Guid("{9C4B404E-01B6-4320-B7F9-F94ADCAA49F0}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' Shure_UR_J5 uses a 0.025 MHz grid from 578 to 638 with a hole: entries run up to 607.975,
    ''' then resume at 614.025.
    ''' </summary>
    Sub Shure_UR_J5()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 578
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 638
            .FreqStep = stp

            ' The size is the span less the 6 MHz hole: (638 − 578 − 6) / 0.025 = 2160, converted
            ' implicitly under Option Strict Off; 2160 = 1200 entries below the hole plus 960
            ' above.
            ReDim FreqPresets((((.UpperRangeLimit - sta - 6) / stp)))
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
                ' 607.975 = 578 + 1199 × 0.025, reached at i=1200; the comparison is against a
                ' Single literal.
                If FreqPresets(i).Freq = 607.975F Then
                    ' Raising the base by 6.025 makes i=1201 give 584.025 + 1200 × 0.025 =
                    ' 614.025, 6.05 above the previous entry, and i=2160 give 584.025 + 2159 ×
                    ' 0.025 = 638. LowerRangeLimit keeps 578 because sta was copied into it before
                    ' this change.
                    sta = sta + 6.025F
                End If
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "J5"
            Dim guid As New System.Guid("{30BA10CF-0D59-4a70-AA48-4059AD14C2D5}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 740 to 814 MHz: 74 / 0.025 = 2960 steps, so 2961 entries.
    ''' </summary>
    Sub Shure_UR_Q5()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 740
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 814
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "Q5"
            Dim guid As New System.Guid("{5843B0C8-FF6E-49f6-8AEA-A781C1506460}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 740 to 806 MHz: 66 / 0.025 = 2640 steps, so 2641 entries.
    ''' </summary>
    Sub Shure_UR_Q9()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 740
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 806
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "Q9"
            Dim guid As New System.Guid("{35C7DE1A-69FA-40b1-BE1B-EC4073BBD5EA}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 782 to 810 MHz: 28 / 0.025 = 1120 steps, so 1121 entries.
    ''' </summary>
    Sub Shure_UR_MA()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 782
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 810
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "MA"
            Dim guid As New System.Guid("{43382c6c-69af-4b78-b624-40fa44b463f1}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' 790 to 865 MHz: 75 / 0.025 = 3000 steps, so 3001 entries.
    ''' </summary>
    Sub Shure_UR_R9()

        Dim i As Integer
        Dim sys As New clsSystem

        Dim stp As Single = 0.025
        Dim sta As Single = 790
        With sys
            .LowerRangeLimit = sta
            .UpperRangeLimit = 865
            .FreqStep = stp
            ReDim FreqPresets(CInt((.UpperRangeLimit - sta) / stp) + 1)
            For i = 1 To FreqPresets.GetUpperBound(0)
                FreqPresets(i).Freq = sta + (i - 1) * stp
            Next
            .Make = "Shure"
            .Model = "UHF-R"
            .Range = "R9"
            Dim guid As New System.Guid("{F2A0735E-8093-4155-9955-844250063442}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing

    End Sub

    ''' <summary>
    ''' PSM700_500 holds 32 hand-entered channels in two groups of 16, labelled with hexadecimal
    ''' digits 0 to F; the table is not in frequency order.
    ''' </summary>
    Sub PSM700_500()

        ' Exactly 32 slots are filled below, 1–16 for group 1 and 17–32 for group 2.
        ReDim FreqPresets(32)
        Dim sys As New clsSystem

        'with the Shure PSM700 software set to G50, I had access to Shure's H3 band from 524.2 to 553.775
        FreqPresets(1).Freq = 524.2
        FreqPresets(1).Ch = "Grp 1, Ch 0"
        FreqPresets(2).Freq = 525.15
        FreqPresets(2).Ch = "Grp 1, Ch 1"
        FreqPresets(3).Freq = 526.825
        FreqPresets(3).Ch = "Grp 1, Ch 2"
        FreqPresets(4).Freq = 530.375
        FreqPresets(4).Ch = "Grp 1, Ch 3"
        FreqPresets(5).Freq = 531
        FreqPresets(5).Ch = "Grp 1, Ch 4"
        FreqPresets(6).Freq = 533.3
        FreqPresets(6).Ch = "Grp 1, Ch 5"
        FreqPresets(7).Freq = 538.15
        FreqPresets(7).Ch = "Grp 1, Ch 6"
        FreqPresets(8).Freq = 545.625
        FreqPresets(8).Ch = "Grp 1, Ch 7"
        FreqPresets(9).Freq = 546.925
        FreqPresets(9).Ch = "Grp 1, Ch 8"
        FreqPresets(10).Freq = 550.15
        FreqPresets(10).Ch = "Grp 1, Ch 9"
        FreqPresets(11).Freq = 551.625
        FreqPresets(11).Ch = "Grp 1, Ch A"
        FreqPresets(12).Freq = 553.575
        FreqPresets(12).Ch = "Grp 1, Ch B"
        FreqPresets(13).Freq = 537.325
        FreqPresets(13).Ch = "Grp 1, Ch C"
        FreqPresets(14).Freq = 527.975
        FreqPresets(14).Ch = "Grp 1, Ch D"
        FreqPresets(15).Freq = 540.675
        FreqPresets(15).Ch = "Grp 1, Ch E"
        FreqPresets(16).Freq = 542.725
        FreqPresets(16).Ch = "Grp 1, Ch F"

        ' Group 2 starts at 553.8, the highest frequency in this table.
        FreqPresets(17).Freq = 553.8
        FreqPresets(17).Ch = "Grp 2, Ch 0"
        FreqPresets(18).Freq = 552.85
        FreqPresets(18).Ch = "Grp 2, Ch 1"
        FreqPresets(19).Freq = 551.175
        FreqPresets(19).Ch = "Grp 2, Ch 2"
        FreqPresets(20).Freq = 547.625
        FreqPresets(20).Ch = "Grp 2, Ch 3"
        FreqPresets(21).Freq = 547
        FreqPresets(21).Ch = "Grp 2, Ch 4"
        FreqPresets(22).Freq = 544.7
        FreqPresets(22).Ch = "Grp 2, Ch 5"
        FreqPresets(23).Freq = 539.85
        FreqPresets(23).Ch = "Grp 2, Ch 6"
        FreqPresets(24).Freq = 532.375
        FreqPresets(24).Ch = "Grp 2, Ch 7"
        FreqPresets(25).Freq = 531.075
        FreqPresets(25).Ch = "Grp 2, Ch 8"
        FreqPresets(26).Freq = 527.85
        FreqPresets(26).Ch = "Grp 2, Ch 9"
        FreqPresets(27).Freq = 535.025
        FreqPresets(27).Ch = "Grp 2, Ch A"
        FreqPresets(28).Freq = 541.65
        FreqPresets(28).Ch = "Grp 2, Ch B"
        FreqPresets(29).Freq = 536.35
        FreqPresets(29).Ch = "Grp 2, Ch C"
        FreqPresets(30).Freq = 543.25
        FreqPresets(30).Ch = "Grp 2, Ch D"
        FreqPresets(31).Freq = 551.125
        FreqPresets(31).Ch = "Grp 2, Ch E"
        FreqPresets(32).Freq = 553.375
        FreqPresets(32).Ch = "Grp 2, Ch F"

        With sys
            ' These limits equal the table's lowest entry (524.2, group 1 channel 0) and highest
            ' entry (553.8, group 2 channel 0).
            .LowerRangeLimit = 524.2
            .UpperRangeLimit = 553.8
            ' Only the PSM-700 routines set Bandwidth; the UHF and UHF-R routines leave it at the
            ' clsSystem default.
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-700"
            .Range = "500 MHz (H3)"
            ' Every entry in the table is a whole multiple of this 0.005 MHz step.
            .FreqStep = 0.005
            Dim guid As New System.Guid("{382B58D1-7CE6-4e4a-9050-B78F84C47110}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing
    End Sub

    ''' <summary>
    ''' PSM700_600 uses the PSM700_500 table shifted up by exactly 108 MHz, entry for entry and
    ''' label for label.
    ''' </summary>
    Sub PSM700_600()

        ReDim FreqPresets(32)
        Dim sys As New clsSystem

        'with the Shure PSM700 software set to G50, I had access to Shure's L2 band from 632.2 to 661.775
        FreqPresets(1).Freq = 632.2
        FreqPresets(1).Ch = "Grp 1, Ch 0"
        FreqPresets(2).Freq = 633.15
        FreqPresets(2).Ch = "Grp 1, Ch 1"
        FreqPresets(3).Freq = 634.825
        FreqPresets(3).Ch = "Grp 1, Ch 2"
        FreqPresets(4).Freq = 638.375
        FreqPresets(4).Ch = "Grp 1, Ch 3"
        FreqPresets(5).Freq = 639
        FreqPresets(5).Ch = "Grp 1, Ch 4"
        FreqPresets(6).Freq = 641.3
        FreqPresets(6).Ch = "Grp 1, Ch 5"
        FreqPresets(7).Freq = 646.15
        FreqPresets(7).Ch = "Grp 1, Ch 6"
        FreqPresets(8).Freq = 653.625
        FreqPresets(8).Ch = "Grp 1, Ch 7"
        FreqPresets(9).Freq = 654.925
        FreqPresets(9).Ch = "Grp 1, Ch 8"
        FreqPresets(10).Freq = 658.15
        FreqPresets(10).Ch = "Grp 1, Ch 9"
        FreqPresets(11).Freq = 659.625
        FreqPresets(11).Ch = "Grp 1, Ch A"
        FreqPresets(12).Freq = 661.575
        FreqPresets(12).Ch = "Grp 1, Ch B"
        FreqPresets(13).Freq = 645.325
        FreqPresets(13).Ch = "Grp 1, Ch C"
        FreqPresets(14).Freq = 635.975
        FreqPresets(14).Ch = "Grp 1, Ch D"
        FreqPresets(15).Freq = 648.675
        FreqPresets(15).Ch = "Grp 1, Ch E"
        FreqPresets(16).Freq = 650.725
        FreqPresets(16).Ch = "Grp 1, Ch F"

        FreqPresets(17).Freq = 661.8
        FreqPresets(17).Ch = "Grp 2, Ch 0"
        FreqPresets(18).Freq = 660.85
        FreqPresets(18).Ch = "Grp 2, Ch 1"
        FreqPresets(19).Freq = 659.175
        FreqPresets(19).Ch = "Grp 2, Ch 2"
        FreqPresets(20).Freq = 655.625
        FreqPresets(20).Ch = "Grp 2, Ch 3"
        FreqPresets(21).Freq = 655
        FreqPresets(21).Ch = "Grp 2, Ch 4"
        FreqPresets(22).Freq = 652.7
        FreqPresets(22).Ch = "Grp 2, Ch 5"
        FreqPresets(23).Freq = 647.85
        FreqPresets(23).Ch = "Grp 2, Ch 6"
        FreqPresets(24).Freq = 640.375
        FreqPresets(24).Ch = "Grp 2, Ch 7"
        FreqPresets(25).Freq = 639.075
        FreqPresets(25).Ch = "Grp 2, Ch 8"
        FreqPresets(26).Freq = 635.85
        FreqPresets(26).Ch = "Grp 2, Ch 9"
        FreqPresets(27).Freq = 643.025
        FreqPresets(27).Ch = "Grp 2, Ch A"
        FreqPresets(28).Freq = 649.65
        FreqPresets(28).Ch = "Grp 2, Ch B"
        FreqPresets(29).Freq = 644.35
        FreqPresets(29).Ch = "Grp 2, Ch C"
        FreqPresets(30).Freq = 651.25
        FreqPresets(30).Ch = "Grp 2, Ch D"
        FreqPresets(31).Freq = 659.125
        FreqPresets(31).Ch = "Grp 2, Ch E"
        FreqPresets(32).Freq = 661.375
        FreqPresets(32).Ch = "Grp 2, Ch F"

        With sys
            .LowerRangeLimit = 632.2
            ' As in PSM700_500, the limits are the table's lowest (632.2) and highest (661.8)
            ' entries.
            .UpperRangeLimit = 661.8
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-700"
            .Range = "600 MHz (L2)"
            .FreqStep = 0.005
            Dim guid As New System.Guid("{D8C34BF0-0084-4189-A508-D398760F8ECA}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing
    End Sub

    ''' <summary>
    ''' PSM700_700 has a table of its own: group 1 ascends from 722.325 to 745.675 and group 2
    ''' descends from 745.5 to 722.775.
    ''' </summary>
    Sub PSM700_700()

        ReDim FreqPresets(32)
        Dim sys As New clsSystem

        'with the Shure PSM700 software set to G50, I had access to Shure's HF band from 722.325 to 745.675
        FreqPresets(1).Freq = 722.325
        FreqPresets(1).Ch = "Grp 1, Ch 0"
        FreqPresets(2).Freq = 723.1
        FreqPresets(2).Ch = "Grp 1, Ch 1"
        FreqPresets(3).Freq = 724.5
        FreqPresets(3).Ch = "Grp 1, Ch 2"
        FreqPresets(4).Freq = 725.55
        FreqPresets(4).Ch = "Grp 1, Ch 3"
        FreqPresets(5).Freq = 726.125
        FreqPresets(5).Ch = "Grp 1, Ch 4"
        FreqPresets(6).Freq = 728.45
        FreqPresets(6).Ch = "Grp 1, Ch 5"
        FreqPresets(7).Freq = 730.45
        FreqPresets(7).Ch = "Grp 1, Ch 6"
        FreqPresets(8).Freq = 731.525
        FreqPresets(8).Ch = "Grp 1, Ch 7"
        FreqPresets(9).Freq = 734.175
        FreqPresets(9).Ch = "Grp 1, Ch 8"
        FreqPresets(10).Freq = 738.225
        FreqPresets(10).Ch = "Grp 1, Ch 9"
        FreqPresets(11).Freq = 739.625
        FreqPresets(11).Ch = "Grp 1, Ch A"
        FreqPresets(12).Freq = 740.35
        FreqPresets(12).Ch = "Grp 1, Ch B"
        FreqPresets(13).Freq = 741.6
        FreqPresets(13).Ch = "Grp 1, Ch C"
        FreqPresets(14).Freq = 743.225
        FreqPresets(14).Ch = "Grp 1, Ch D"
        FreqPresets(15).Freq = 744.275
        FreqPresets(15).Ch = "Grp 1, Ch E"
        FreqPresets(16).Freq = 745.675
        FreqPresets(16).Ch = "Grp 1, Ch F"

        ' Group 2 runs downward in frequency, so its channel 0 sits near the top of the band.
        FreqPresets(17).Freq = 745.5
        FreqPresets(17).Ch = "Grp 2, Ch 0"
        FreqPresets(18).Freq = 744.45
        FreqPresets(18).Ch = "Grp 2, Ch 1"
        FreqPresets(19).Freq = 743.7
        FreqPresets(19).Ch = "Grp 2, Ch 2"
        FreqPresets(20).Freq = 742.225
        FreqPresets(20).Ch = "Grp 2, Ch 3"
        FreqPresets(21).Freq = 741.25
        FreqPresets(21).Ch = "Grp 2, Ch 4"
        FreqPresets(22).Freq = 739.675
        FreqPresets(22).Ch = "Grp 2, Ch 5"
        FreqPresets(23).Freq = 737.575
        FreqPresets(23).Ch = "Grp 2, Ch 6"
        FreqPresets(24).Freq = 736.525
        FreqPresets(24).Ch = "Grp 2, Ch 7"
        FreqPresets(25).Freq = 732.125
        FreqPresets(25).Ch = "Grp 2, Ch 8"
        FreqPresets(26).Freq = 730.35
        FreqPresets(26).Ch = "Grp 2, Ch 9"
        FreqPresets(27).Freq = 728.225
        FreqPresets(27).Ch = "Grp 2, Ch A"
        FreqPresets(28).Freq = 727.2
        FreqPresets(28).Ch = "Grp 2, Ch B"
        FreqPresets(29).Freq = 725.675
        FreqPresets(29).Ch = "Grp 2, Ch C"
        FreqPresets(30).Freq = 725.125
        FreqPresets(30).Ch = "Grp 2, Ch D"
        FreqPresets(31).Freq = 723.625
        FreqPresets(31).Ch = "Grp 2, Ch E"
        FreqPresets(32).Freq = 722.775
        FreqPresets(32).Ch = "Grp 2, Ch F"

        With sys
            ' Unlike the other PSM-700 routines, the limits 722 and 746 lie just outside the
            ' lowest (722.325) and highest (745.675) entries.
            .LowerRangeLimit = 722
            .UpperRangeLimit = 746
            .Bandwidth = 0.399
            .Make = "Shure"
            .Model = "PSM-700"
            .Range = "700 MHz (HF)"
            .FreqStep = 0.005
            Dim guid As New System.Guid("{F52A04C1-EED8-4f4d-902F-305C4266458E}")
            .Guid = guid
            .LoadPresets()
            .IsPrebuilt = True
            .Basic_Edition = True
            PresetModels.Add(sys)
        End With
        sys = Nothing
    End Sub
End Module
End Namespace
