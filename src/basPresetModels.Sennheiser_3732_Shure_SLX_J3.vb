' Builds the prebuilt tuning presets for several receiver ranges and adds each one to PresetModels
' as a clsSystem. Every routine follows the same path: it re-dimensions the shared FreqPresets
' array, fills it with frequencies in MHz, sets the make, model, range label, tuning limits and a
' fixed Guid on a new clsSystem, calls LoadPresets, and then adds the system to PresetModels.
' Senn_722_746_B and Shure_SLX_J3_Groups write fixed channel tables by hand. The EM3732 routines
' instead generate every 5 kHz step across a 90 MHz block, and range C leaves out a 6 MHz gap.
' Each ReDim without Preserve discards whatever the previous routine put in FreqPresets, so each
' routine has to reach LoadPresets before another routine here runs.
Option Strict Off
Option Explicit On

Namespace DRALAVIA
Partial Module basPresetModels
    ''' <summary>
    ''' Registers a fixed table of 16 channels for the 722-746 B range, each labelled "(1/n)", with
    ''' the limits and step set by hand instead of derived from the table.
    ''' </summary>
    Public Sub Senn_722_746_B()

        ' Creates elements 0 to 16 and discards any earlier contents; only slots 1 to 16 are
        ' filled, so slot 0 keeps its default value.
        ReDim FreqPresets(16)

        ' Created before the table is filled, but none of its properties is read until
        ' LoadPresets, so the order of these two steps does not matter.
        Dim m As New clsSystem

        'Senn Evolution Wireless
        'UHF Models: EW100-G2, EW300-G2, ew500, EW300, ew500, EW565, EW565 iem, G2- EW 365 and EW 565

        'Note: A/B settings are selectbale on Rx., receiveable, nor transmitted

        'Range (MHz): 722-746 B

        'Channel 	Frequency in MHz
        '1	            728.125
        '2	            728.625
        '3	            729.375
        '4	            730.375
        '5	            731.875
        '6	            733.875
        '7	            740.125
        '8	            740.625
        '9	            741.375
        '10	        742.375
        '11	        743.875
        '12	        745.875
        '13	        734.625
        '14	        739.7
        '15	        740.425
        '16	        742.15

        FreqPresets(1).Ch = "(1/1)"
        FreqPresets(1).Freq = 728.125
        FreqPresets(2).Ch = "(1/2)"
        FreqPresets(2).Freq = 728.625
        FreqPresets(3).Ch = "(1/3)"
        FreqPresets(3).Freq = 729.375
        FreqPresets(4).Ch = "(1/4)"
        FreqPresets(4).Freq = 730.375
        FreqPresets(5).Ch = "(1/5)"
        FreqPresets(5).Freq = 731.875
        FreqPresets(6).Ch = "(1/6)"
        FreqPresets(6).Freq = 733.875
        FreqPresets(7).Ch = "(1/7)"
        FreqPresets(7).Freq = 740.125
        FreqPresets(8).Ch = "(1/8)"
        FreqPresets(8).Freq = 740.625
        FreqPresets(9).Ch = "(1/9)"
        FreqPresets(9).Freq = 741.375
        FreqPresets(10).Ch = "(1/10)"
        FreqPresets(10).Freq = 742.375
        FreqPresets(11).Ch = "(1/11)"
        FreqPresets(11).Freq = 743.875
        FreqPresets(12).Ch = "(1/12)"
        FreqPresets(12).Freq = 745.875
        FreqPresets(13).Ch = "(1/13)"
        ' Entries 13 to 16 are not in ascending order (734.625 comes after 745.875); the array
        ' keeps the order written here and nothing in this routine sorts it.
        FreqPresets(13).Freq = 734.625
        FreqPresets(14).Ch = "(1/14)"
        FreqPresets(14).Freq = 739.7
        FreqPresets(15).Ch = "(1/15)"
        FreqPresets(15).Freq = 740.425
        FreqPresets(16).Ch = "(1/16)"
        FreqPresets(16).Freq = 742.15

        ' The limits 722 and 746 enclose every entry in the table, whose lowest value is 728.125
        ' (slot 1) and highest is 745.875 (slot 12).
        m.LowerRangeLimit = 722
        m.UpperRangeLimit = 746
        m.Make = "Senn"
        ' Model is a single space, not an empty string, so this preset carries a blank-looking
        ' model name.
        m.Model = " "
        m.Range = "722-746 B"
        m.FreqStep = 0.005

        ' The Guid is a constant literal, so this preset gets the same identity on every run, and
        ' each routine in this module uses a different value.
        Dim Guid As New Guid("{A2D4A28A-D3B5-453a-B3B2-158B60048A23}")
        m.Guid = Guid

        ' Called only after FreqPresets holds this model's entries and before any other routine
        ' here re-dimensions the array.
        m.LoadPresets()
        m.IsPrebuilt = True
        PresetModels.add(m)

        ' Only clears the local variable; the object already passed to PresetModels.add is not
        ' affected.
        m = Nothing

    End Sub 'Senn_722_746_B

    ''' <summary>
    ''' Generates a uniform 5 kHz grid for EM3732 range A, running from 470 to 560 MHz and including
    ''' both ends.
    ''' </summary>
    Public Sub Senn_3732_A()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        ' Used as a 1-based index into FreqPresets, so slot 0 of the generated array is never
        ' written.
        Dim ix As Integer

        'tuning range 	470-560 MHz
        'tuning range 	lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 470
        UpperLimit = 560
        ' Under Option Strict Off the Single size expression in the ReDim below is converted to
        ' Integer implicitly: (560 - 470) / 0.005 = 18000, plus 1 gives upper bound 18001, so
        ' slots 1 to 18001 hold 470.000 through 560.000.
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        ' Each frequency is computed from its index as LowerLimit + (ix - 1) * fStep rather than
        ' by adding fStep repeatedly, so rounding error in Single does not build up from one step
        ' to the next; slot 18001 gives 470 + 18000 * 0.005 = 560.
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "A"

        Dim Guid As New Guid("{546B4D0C-5ECE-4732-AF91-E18BDB9839EC}")
        TuningSystem.Guid = Guid

        ' FreqPresets is already filled with the generated grid at this point, which is the order
        ' LoadPresets is given in every routine here.
        TuningSystem.LoadPresets()
        ' All EM3732 routines set Basic_Edition to False, while the Shure routine sets it to True
        ' and Senn_722_746_B leaves it unset.
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True

        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_A

    ''' <summary>
    ''' Same generation scheme as range A, over 518 to 608 MHz: 90 / 0.005 + 1 = 18001 entries at 5
    ''' kHz steps with both limits included.
    ''' </summary>
    Public Sub Senn_3732_B()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range 	518-608 MHz
        'tuning range 	lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 518
        UpperLimit = 608
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        ' Ch is never assigned in the generated grids, so every entry keeps only a frequency.
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "B"

        Dim Guid As New Guid("{92D54634-DC43-4aa7-8B09-F6F22D12B7F0}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_B

    ''' <summary>
    ''' Range C spans 548 to 638 MHz but leaves out 608.000 through 614.000, giving 12000 entries
    ''' from 548.000 to 607.995 followed by 4800 entries from 614.005 to 638.000.
    ''' </summary>
    Public Sub Senn_3732_C()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer
        ' Fc starts at 0, so the 607.995 check in the loop cannot match on the first pass, and it
        ' always holds the frequency written on the previous iteration when it is tested.
        Dim Fc As Single

        'tuning range 	548-638 MHz
        'tuning range 	lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 548
        UpperLimit = 638
        ' For the ReDim below: (638 - 548) / 0.005 - 6 / 0.005 = 18000 - 1200 = 16800, and unlike
        ' the other ranges there is no +1, so slots 1 to 16800 are filled.
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep) - 6 / fStep))
        ' Trace: ix 12000 writes 548 + 11999 * 0.005 = 607.995, and on ix 12001 the check matches,
        ' so LowerLimit becomes 554.005 and Fc = 554.005 + 12000 * 0.005 = 614.005; the last slot,
        ' 16800, gives 554.005 + 16799 * 0.005 = 638.
        For ix = 1 To UBound(FreqPresets, 1)
            ' This is an exact Single comparison against a Single literal, so the shift happens
            ' only if the computed Fc equals that value exactly. After the shift every Fc is
            ' 614.005 or higher, so it can match at most once.
            If Fc = 607.995F Then
                ' Adding 6.005 instead of 6 makes the next value 614.005 and not 614.000, because
                ' the jump replaces one ordinary 5 kHz step.
                LowerLimit = LowerLimit + 6.005
            End If
            Fc = LowerLimit + (ix - 1) * fStep
            FreqPresets(ix).Freq = Fc
        Next ix

        TuningSystem = New clsSystem
        ' LowerLimit may have been shifted inside the loop, so the range start of 548 is stored
        ' directly.
        TuningSystem.LowerRangeLimit = 548
        ' UpperLimit is never changed inside the loop, so it still holds 638, which matches the
        ' last generated frequency.
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "C"

        Dim Guid As New Guid("{ECB7F198-9D65-4768-B61D-94AA36F11106}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_C

    ''' <summary>
    ''' Range D is generated the same way over 614 to 704 MHz, giving 18001 entries at 5 kHz steps.
    ''' </summary>
    Public Sub Senn_3732_D()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range 	614-704 MHz 
        'tuning range 	lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        ' A 90 MHz span at a 0.005 MHz step means the ReDim below yields upper bound 18001, the
        ' same size as every EM3732 range except C.
        LowerLimit = 614
        UpperLimit = 704
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "D"

        Dim Guid As New Guid("{833D65D5-1892-4779-AB06-4B7EF92A16C2}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_D

    ''' <summary>
    ''' Range E is generated the same way over 678 to 768 MHz, giving 18001 entries at 5 kHz steps.
    ''' </summary>
    Public Sub Senn_3732_E()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range     678-768 MHz
        'tuning range     lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 678
        UpperLimit = 768
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "E"

        Dim Guid As New Guid("{A9B6066A-3A23-43d9-9AE0-89C4F1B5EF90}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_E

    ''' <summary>
    ''' Range F is generated the same way over 708 to 798 MHz, giving 18001 entries at 5 kHz steps.
    ''' </summary>
    Public Sub Senn_3732_F()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range     708-798 MHz
        'tuning range     lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 708
        UpperLimit = 798
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "F"

        Dim Guid As New Guid("{5A4B8097-B4F0-4f35-B220-8AF325390D0D}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_F

    ''' <summary>
    ''' Range G is generated the same way over 776 to 866 MHz, giving 18001 entries at 5 kHz steps.
    ''' </summary>
    Public Sub Senn_3732_G()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range     776-866 MHz
        'tuning range     lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 776
        UpperLimit = 866
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "G"

        Dim Guid As New Guid("{B299EFC5-32A0-4150-B6D2-638F80499075}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_G

    ''' <summary>
    ''' Range H is generated the same way over 814 to 904 MHz, giving 18001 entries at 5 kHz steps.
    ''' </summary>
    Public Sub Senn_3732_H()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range     814-904  MHz
        'tuning range     lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 814
        UpperLimit = 904
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "H"

        Dim Guid As New Guid("{7A7B0A14-6799-4873-B594-85D7FD829E94}")
        TuningSystem.Guid = Guid

        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_H

    Public Sub Senn_3732_I()
        'Single block tuning system

        Dim TuningSystem As clsSystem
        Dim ix As Integer

        'tuning range     870-960  MHz
        'tuning range     lower-upper limit MHz
        'tuning step ( A-9 )

        Dim LowerLimit As Single
        Dim UpperLimit As Single
        Dim fStep As Single

        LowerLimit = 870
        UpperLimit = 960
        fStep = 0.005

        'Auto Generate presets
        ReDim FreqPresets(((UpperLimit - LowerLimit) / (fStep)) + 1)
        TuningSystem = New clsSystem
        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.FreqStep = fStep
        For ix = 1 To UBound(FreqPresets, 1)
            FreqPresets(ix).Freq = LowerLimit + (ix - 1) * fStep
        Next ix

        TuningSystem.LowerRangeLimit = LowerLimit
        TuningSystem.UpperRangeLimit = UpperLimit
        TuningSystem.Make = "Senn"
        TuningSystem.Model = "EM3732"
        TuningSystem.Range = "I"

        Dim Guid As New Guid("{1A1424C1-07FC-4095-A8A0-1A0F02BE8E9A}")
        TuningSystem.Guid = Guid

        ' As in the other ranges, this runs only after all 18001 slots are written, because the
        ' next routine's ReDim replaces the array.
        TuningSystem.LoadPresets()
        TuningSystem.Basic_Edition = False
        TuningSystem.IsPrebuilt = True
        PresetModels.add(TuningSystem)

        TuningSystem = Nothing
    End Sub 'Senn_3732_I

    ''' <summary>
    ''' Registers a fixed table of 6 groups with 12 channels each, labelled "Gg,Cc", for the SLX J3
    ''' range.
    ''' </summary>
    Public Sub Shure_SLX_J3_Groups()

        ' 6 groups times 12 channels gives 72 entries in slots 1 to 72, with slot 0 unused.
        ReDim FreqPresets(72)

        Dim m As New clsSystem

        ' A group and channel pair maps to slot (g - 1) * 12 + c; for example, G3,C5 is 2 * 12 + 5
        ' = 29. Within each group the frequencies ascend, but the groups overlap one another
        ' across the band.
        FreqPresets(1).Ch = "G1,C1"
        FreqPresets(1).Freq = 572.4
        FreqPresets(2).Ch = "G1,C2"
        FreqPresets(2).Freq = 575.5
        FreqPresets(3).Ch = "G1,C3"
        FreqPresets(3).Freq = 577.575
        FreqPresets(4).Ch = "G1,C4"
        FreqPresets(4).Freq = 579.05
        FreqPresets(5).Ch = "G1,C5"
        FreqPresets(5).Freq = 581.425
        FreqPresets(6).Ch = "G1,C6"
        FreqPresets(6).Freq = 583.2
        FreqPresets(7).Ch = "G1,C7"
        FreqPresets(7).Freq = 586.45
        FreqPresets(8).Ch = "G1,C8"
        FreqPresets(8).Freq = 587.65
        FreqPresets(9).Ch = "G1,C9"
        FreqPresets(9).Freq = 589.275
        FreqPresets(10).Ch = "G1,C10"
        FreqPresets(10).Freq = 591.775
        FreqPresets(11).Ch = "G1,C11"
        FreqPresets(11).Freq = 593.5
        FreqPresets(12).Ch = "G1,C12"
        FreqPresets(12).Freq = 594.75

        FreqPresets(13).Ch = "G2,C1"
        FreqPresets(13).Freq = 573.25
        FreqPresets(14).Ch = "G2,C2"
        FreqPresets(14).Freq = 574.5
        FreqPresets(15).Ch = "G2,C3"
        FreqPresets(15).Freq = 576.225
        FreqPresets(16).Ch = "G2,C4"
        FreqPresets(16).Freq = 578.725
        FreqPresets(17).Ch = "G2,C5"
        FreqPresets(17).Freq = 580.35
        FreqPresets(18).Ch = "G2,C6"
        FreqPresets(18).Freq = 581.55
        FreqPresets(19).Ch = "G2,C7"
        FreqPresets(19).Freq = 584.8
        FreqPresets(20).Ch = "G2,C8"
        FreqPresets(20).Freq = 586.575
        FreqPresets(21).Ch = "G2,C9"
        FreqPresets(21).Freq = 588.95
        FreqPresets(22).Ch = "G2,C10"
        FreqPresets(22).Freq = 590.425
        FreqPresets(23).Ch = "G2,C11"
        FreqPresets(23).Freq = 592.5
        FreqPresets(24).Ch = "G2,C12"
        FreqPresets(24).Freq = 595.6

        FreqPresets(25).Ch = "G3,C1"
        FreqPresets(25).Freq = 572.2
        FreqPresets(26).Ch = "G3,C2"
        FreqPresets(26).Freq = 573.675
        FreqPresets(27).Ch = "G3,C3"
        FreqPresets(27).Freq = 574.8
        FreqPresets(28).Ch = "G3,C4"
        FreqPresets(28).Freq = 576.45
        FreqPresets(29).Ch = "G3,C5"
        FreqPresets(29).Freq = 577.75
        FreqPresets(30).Ch = "G3,C6"
        FreqPresets(30).Freq = 580.2
        FreqPresets(31).Ch = "G3,C7"
        FreqPresets(31).Freq = 582.325
        FreqPresets(32).Ch = "G3,C8"
        FreqPresets(32).Freq = 586.225
        FreqPresets(33).Ch = "G3,C9"
        FreqPresets(33).Freq = 588.525
        FreqPresets(34).Ch = "G3,C10"
        FreqPresets(34).Freq = 590.575
        FreqPresets(35).Ch = "G3,C11"
        FreqPresets(35).Freq = 593.6
        FreqPresets(36).Ch = "G3,C12"
        FreqPresets(36).Freq = 595.575

        FreqPresets(37).Ch = "G4,C1"
        FreqPresets(37).Freq = 573.775
        FreqPresets(38).Ch = "G4,C2"
        FreqPresets(38).Freq = 576.5
        FreqPresets(39).Ch = "G4,C3"
        FreqPresets(39).Freq = 578.2
        FreqPresets(40).Ch = "G4,C4"
        FreqPresets(40).Freq = 579.6
        FreqPresets(41).Ch = "G4,C5"
        FreqPresets(41).Freq = 580.7
        FreqPresets(42).Ch = "G4,C6"
        FreqPresets(42).Freq = 582.25
        FreqPresets(43).Ch = "G4,C7"
        FreqPresets(43).Freq = 583.5
        FreqPresets(44).Ch = "G4,C8"
        FreqPresets(44).Freq = 587.1
        FreqPresets(45).Ch = "G4,C9"
        FreqPresets(45).Freq = 589.425
        FreqPresets(46).Ch = "G4,C10"
        FreqPresets(46).Freq = 591.45
        FreqPresets(47).Ch = "G4,C11"
        FreqPresets(47).Freq = 592.775
        FreqPresets(48).Ch = "G4,C12"
        FreqPresets(48).Freq = 594.9

        FreqPresets(49).Ch = "G5,C1"
        FreqPresets(49).Freq = 573.1
        FreqPresets(50).Ch = "G5,C2"
        FreqPresets(50).Freq = 575.225
        FreqPresets(51).Ch = "G5,C3"
        FreqPresets(51).Freq = 576.55
        FreqPresets(52).Ch = "G5,C4"
        FreqPresets(52).Freq = 578.575
        FreqPresets(53).Ch = "G5,C5"
        FreqPresets(53).Freq = 580.9
        FreqPresets(54).Ch = "G5,C6"
        FreqPresets(54).Freq = 584.5
        FreqPresets(55).Ch = "G5,C7"
        FreqPresets(55).Freq = 585.75
        FreqPresets(56).Ch = "G5,C8"
        FreqPresets(56).Freq = 587.3
        FreqPresets(57).Ch = "G5,C9"
        FreqPresets(57).Freq = 588.4
        FreqPresets(58).Ch = "G5,C10"
        FreqPresets(58).Freq = 589.8
        FreqPresets(59).Ch = "G5,C11"
        FreqPresets(59).Freq = 591.5
        FreqPresets(60).Ch = "G5,C12"
        FreqPresets(60).Freq = 594.225

        FreqPresets(61).Ch = "G6,C1"
        FreqPresets(61).Freq = 572.425
        FreqPresets(62).Ch = "G6,C2"
        FreqPresets(62).Freq = 574.4
        FreqPresets(63).Ch = "G6,C3"
        FreqPresets(63).Freq = 577.425
        FreqPresets(64).Ch = "G6,C4"
        FreqPresets(64).Freq = 579.475
        FreqPresets(65).Ch = "G6,C5"
        FreqPresets(65).Freq = 581.775
        FreqPresets(66).Ch = "G6,C6"
        FreqPresets(66).Freq = 585.675
        FreqPresets(67).Ch = "G6,C7"
        FreqPresets(67).Freq = 587.8
        FreqPresets(68).Ch = "G6,C8"
        FreqPresets(68).Freq = 590.25
        FreqPresets(69).Ch = "G6,C9"
        FreqPresets(69).Freq = 591.55
        FreqPresets(70).Ch = "G6,C10"
        FreqPresets(70).Freq = 593.2
        FreqPresets(71).Ch = "G6,C11"
        FreqPresets(71).Freq = 594.325
        FreqPresets(72).Ch = "G6,C12"
        FreqPresets(72).Freq = 595.8

        ' The limits are exactly the table's extremes: 572.2 is G3,C1 (slot 25) and 595.8 is
        ' G6,C12 (slot 72). Adding an entry outside this band means changing these two values as
        ' well.
        m.LowerRangeLimit = 572.2
        m.UpperRangeLimit = 595.8
        m.Make = "Shure"
        m.Model = "SLX"
        m.Range = "J3 Groups"

        ' The Guid is written in lowercase, unlike the other routines; the Guid constructor
        ' accepts either case.
        Dim Guid As New Guid("{711b0e0b-37ff-416f-8926-c32a98d5e048}")
        m.Guid = Guid

        m.LoadPresets()
        m.IsPrebuilt = True
        ' This is the only routine in the module that sets Basic_Edition to True.
        m.Basic_Edition = True
        PresetModels.add(m)

        m = Nothing

    End Sub
End Module
End Namespace
