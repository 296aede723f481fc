' Registers a set of prebuilt channel-preset models. Each routine fills the module's shared
' FreqPresets array with sixteen channel labels and frequencies, builds a clsSystem describing the
' band, and appends it to PresetModels. Within a routine the order is fixed: the array is resized
' and filled first, then the limits, labels, step and a literal Guid are set, then LoadPresets
' runs, and only then is IsPrebuilt set and the object added. Every routine overwrites the same
' shared array, so the routines must run one after another and never interleave. Five of the
' twelve models are also flagged Basic_Edition.
Imports System.Math
Imports System.Xml.Serialization
Imports System.Windows.Forms.TabPage
Imports System.Windows.Forms
Imports System.Web.Services.Protocols
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Web.HttpUtility
Imports DRALAVIA.Antenna.TICalculator
Imports DRALAVIA.Antenna.Calculator
Imports DRALAVIA.Antenna.Utils
Imports DRALAVIA.Antenna.Models.Helper
Imports AGL.Core.Drawing2D
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Xml.XPath
Imports System.CodeDom.Compiler
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization.XmlSerializer

Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Builds the 506-530 B preset, with sixteen channels labelled "(1/1)" to "(1/16)". Its limits
    ''' come from its lowest and highest presets rather than from the band named in Range.
    ''' </summary>
    Public Sub Senn_506_530_B()

        ' ReDim without Preserve discards whatever the previous routine left, so the array holds
        ' only this model's entries. An upper bound of 16 gives indices 0 to 16; only 1 to 16 are
        ' filled, so index 0 stays at its default.
        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        ' Entries 1 to 12 rise in frequency, but entries 13 to 16 fall between them, so index
        ' order is not frequency order. For example, entry 13 at 518.625 lies between entry 6 at
        ' 517.875 and entry 7 at 524.125.
        FreqPresets(1).Ch = "(1/1)"
        FreqPresets(1).Freq = 512.125
        FreqPresets(2).Ch = "(1/2)"
        FreqPresets(2).Freq = 512.625
        FreqPresets(3).Ch = "(1/3)"
        FreqPresets(3).Freq = 513.375
        FreqPresets(4).Ch = "(1/4)"
        FreqPresets(4).Freq = 514.375
        FreqPresets(5).Ch = "(1/5)"
        FreqPresets(5).Freq = 515.875
        FreqPresets(6).Ch = "(1/6)"
        FreqPresets(6).Freq = 517.875
        FreqPresets(7).Ch = "(1/7)"
        FreqPresets(7).Freq = 524.125
        FreqPresets(8).Ch = "(1/8)"
        FreqPresets(8).Freq = 524.625
        FreqPresets(9).Ch = "(1/9)"
        FreqPresets(9).Freq = 525.375
        FreqPresets(10).Ch = "(1/10)"
        FreqPresets(10).Freq = 526.375
        FreqPresets(11).Ch = "(1/11)"
        FreqPresets(11).Freq = 527.875
        FreqPresets(12).Ch = "(1/12)"
        FreqPresets(12).Freq = 529.875
        FreqPresets(13).Ch = "(1/13)"
        FreqPresets(13).Freq = 518.625
        FreqPresets(14).Ch = "(1/14)"
        FreqPresets(14).Freq = 523.7
        FreqPresets(15).Ch = "(1/15)"
        FreqPresets(15).Freq = 524.425
        FreqPresets(16).Ch = "(1/16)"
        FreqPresets(16).Freq = 526.15

        ' Both limits equal actual presets (entries 1 and 12), so the span is 529.875 - 512.125 =
        ' 17.75, which is 3550 steps at FreqStep 0.005.
        cls.LowerRangeLimit = 512.125
        cls.UpperRangeLimit = 529.875

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "506-530 B"
        cls.FreqStep = 0.005

        ' A literal Guid gives this model the same identity on every run. Nothing here checks
        ' PresetModels first, so calling the routine twice would add two objects carrying the same
        ' Guid.
        Dim G As New Guid("{1C7A19B5-464D-421e-9E59-42510AAC020E}")
        cls.Guid = G

        ' LoadPresets is called with no arguments, and only after the shared array has been filled
        ' and the model's properties set.
        cls.LoadPresets()
        ' IsPrebuilt is set after LoadPresets, as in every routine here. Basic_Edition is left
        ' untouched for this model.
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        ' Clears only the local reference; the object already passed to PresetModels.add is
        ' unaffected.
        cls = Nothing


    End Sub
    ''' <summary>
    ''' Builds the 560-584 A preset with "(0/n)" labels. Its sixteen entries are already in
    ''' ascending order, from 560.125 to 583.5.
    ''' </summary>
    Public Sub Senn_560_584_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        ' The entries fall in two clusters, 560.125 to 570.25 and 578.2 to 583.5, with a gap of
        ' 578.2 - 570.25 = 7.95 between entries 8 and 9.
        FreqPresets(1).Ch = "(0/1)"
        FreqPresets(1).Freq = 560.125
        FreqPresets(2).Ch = "(0/2)"
        FreqPresets(2).Freq = 561
        FreqPresets(3).Ch = "(0/3)"
        FreqPresets(3).Freq = 563.575
        FreqPresets(4).Ch = "(0/4)"
        FreqPresets(4).Freq = 565.875
        FreqPresets(5).Ch = "(0/5)"
        FreqPresets(5).Freq = 566.5
        FreqPresets(6).Ch = "(0/6)"
        FreqPresets(6).Freq = 568.65
        FreqPresets(7).Ch = "(0/7)"
        FreqPresets(7).Freq = 569.775
        FreqPresets(8).Ch = "(0/8)"
        FreqPresets(8).Freq = 570.25
        FreqPresets(9).Ch = "(0/9)"
        FreqPresets(9).Freq = 578.2
        FreqPresets(10).Ch = "(0/10)"
        FreqPresets(10).Freq = 578.7
        FreqPresets(11).Ch = "(0/11)"
        FreqPresets(11).Freq = 579.6
        FreqPresets(12).Ch = "(0/12)"
        FreqPresets(12).Freq = 580.2
        FreqPresets(13).Ch = "(0/13)"
        FreqPresets(13).Freq = 581.2
        FreqPresets(14).Ch = "(0/14)"
        FreqPresets(14).Freq = 582.4
        FreqPresets(15).Ch = "(0/15)"
        FreqPresets(15).Freq = 583.1
        FreqPresets(16).Ch = "(0/16)"
        FreqPresets(16).Freq = 583.5

        ' Here the limits are the round band edges 560 and 584, not the outer presets. That leaves
        ' 0.125 below entry 1 and 0.5 above entry 16, and gives a span of 24, or 4800 steps of
        ' 0.005.
        cls.LowerRangeLimit = 560.0
        cls.UpperRangeLimit = 584.0

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "560-584 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{C98F06B5-7E55-4189-AAE0-7F0AC76E83D8}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        ' This is one of the five models in this file flagged Basic_Edition, and the flag is set
        ' only after LoadPresets has run.
        cls.Basic_Edition = True

        PresetModels.add(cls)

        cls = Nothing


    End Sub

    ''' <summary>
    ''' Builds the 560-584 B preset. Its first twelve frequencies are those of Senn_506_530_B
    ''' shifted up by 48 (for example, 512.125 + 48 = 560.125), while entries 13 to 16 have their
    ''' own values.
    ''' </summary>
    Public Sub Senn_560_584_B()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1/1)"
        FreqPresets(1).Freq = 560.125
        FreqPresets(2).Ch = "(1/2)"
        FreqPresets(2).Freq = 560.625
        FreqPresets(3).Ch = "(1/3)"
        FreqPresets(3).Freq = 561.375
        FreqPresets(4).Ch = "(1/4)"
        FreqPresets(4).Freq = 562.375
        FreqPresets(5).Ch = "(1/5)"
        FreqPresets(5).Freq = 563.875
        FreqPresets(6).Ch = "(1/6)"
        FreqPresets(6).Freq = 565.875
        FreqPresets(7).Ch = "(1/7)"
        FreqPresets(7).Freq = 572.125
        FreqPresets(8).Ch = "(1/8)"
        FreqPresets(8).Freq = 572.625
        FreqPresets(9).Ch = "(1/9)"
        FreqPresets(9).Freq = 573.375
        FreqPresets(10).Ch = "(1/10)"
        FreqPresets(10).Freq = 574.375
        FreqPresets(11).Ch = "(1/11)"
        FreqPresets(11).Freq = 575.875
        FreqPresets(12).Ch = "(1/12)"
        FreqPresets(12).Freq = 577.875
        FreqPresets(13).Ch = "(1/13)"
        ' Entry 13 at 560.425 sits just above entry 1, so the added entries interleave with the
        ' first twelve rather than following them.
        FreqPresets(13).Freq = 560.425
        FreqPresets(14).Ch = "(1/14)"
        FreqPresets(14).Freq = 562.15
        FreqPresets(15).Ch = "(1/15)"
        FreqPresets(15).Freq = 569.2
        FreqPresets(16).Ch = "(1/16)"
        FreqPresets(16).Freq = 573.525

        ' The limits are the round band edges, 560 to 584, the same as the A variant. The highest
        ' preset, entry 12 at 577.875, leaves 6.125 of the range above it.
        cls.LowerRangeLimit = 560.0
        cls.UpperRangeLimit = 584.0

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "560-584 B"
        cls.FreqStep = 0.005

        Dim G As New Guid("{1774CD2E-D69C-4e57-913A-07094359B6FF}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing


    End Sub

    ''' <summary>
    ''' Builds the 572-596 A preset with plain "(n)" labels. Its entries run in ascending order from
    ''' 572.2 to 595.875.
    ''' </summary>
    Public Sub Senn_572_596_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        ' The same sixteen-value pattern reappears shifted by 12 in Senn_584_608_A, by 42 in
        ' Senn_614_638 and by 150 in Senn_722_746_A; for example, 572.2 + 42 = 614.2.
        FreqPresets(1).Ch = "(1)"
        FreqPresets(1).Freq = 572.2
        FreqPresets(2).Ch = "(2)"
        FreqPresets(2).Freq = 572.7
        FreqPresets(3).Ch = "(3)"
        FreqPresets(3).Freq = 573.6
        FreqPresets(4).Ch = "(4)"
        FreqPresets(4).Freq = 574.2
        FreqPresets(5).Ch = "(5)"
        FreqPresets(5).Freq = 575.2
        FreqPresets(6).Ch = "(6)"
        FreqPresets(6).Freq = 576.4
        FreqPresets(7).Ch = "(7)"
        FreqPresets(7).Freq = 577.1
        FreqPresets(8).Ch = "(8)"
        FreqPresets(8).Freq = 577.5
        FreqPresets(9).Ch = "(9)"
        FreqPresets(9).Freq = 584.125
        FreqPresets(10).Ch = "(10)"
        FreqPresets(10).Freq = 586.275
        FreqPresets(11).Ch = "(11)"
        FreqPresets(11).Freq = 587
        FreqPresets(12).Ch = "(12)"
        FreqPresets(12).Freq = 588.275
        FreqPresets(13).Ch = "(13)"
        FreqPresets(13).Freq = 590.125
        FreqPresets(14).Ch = "(14)"
        FreqPresets(14).Freq = 591
        FreqPresets(15).Ch = "(15)"
        FreqPresets(15).Freq = 593.575
        FreqPresets(16).Ch = "(16)"
        FreqPresets(16).Freq = 595.875

        ' The limits equal entries 1 and 16 rather than the 572 and 596 named in Range, so the
        ' span is 595.875 - 572.2 = 23.675.
        cls.LowerRangeLimit = 572.2
        cls.UpperRangeLimit = 595.875

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "572-596 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{7FC86A85-45C2-4152-9951-42A11901323E}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        ' Flagged Basic_Edition, like the other A-pattern models at 560-584, 584-608, 638-662 and
        ' 722-746.
        cls.Basic_Edition = True

        PresetModels.add(cls)

        cls = Nothing


    End Sub
    ''' <summary>
    ''' Builds the 584-608 A preset with "(0/n)" labels. Each frequency is the matching 572-596 A
    ''' value plus 12; for example, entry 9 is 584.125 + 12 = 596.125.
    ''' </summary>
    Public Sub Senn_584_608_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(0/1)"
        FreqPresets(1).Freq = 584.2
        FreqPresets(2).Ch = "(0/2)"
        FreqPresets(2).Freq = 584.7
        FreqPresets(3).Ch = "(0/3)"
        FreqPresets(3).Freq = 585.6
        FreqPresets(4).Ch = "(0/4)"
        FreqPresets(4).Freq = 586.2
        FreqPresets(5).Ch = "(0/5)"
        FreqPresets(5).Freq = 587.2
        FreqPresets(6).Ch = "(0/6)"
        FreqPresets(6).Freq = 588.4
        FreqPresets(7).Ch = "(0/7)"
        FreqPresets(7).Freq = 589.1
        FreqPresets(8).Ch = "(0/8)"
        FreqPresets(8).Freq = 589.5
        FreqPresets(9).Ch = "(0/9)"
        FreqPresets(9).Freq = 596.125
        FreqPresets(10).Ch = "(0/10)"
        FreqPresets(10).Freq = 598.275
        FreqPresets(11).Ch = "(0/11)"
        FreqPresets(11).Freq = 599
        FreqPresets(12).Ch = "(0/12)"
        FreqPresets(12).Freq = 600.275
        FreqPresets(13).Ch = "(0/13)"
        FreqPresets(13).Freq = 602.125
        FreqPresets(14).Ch = "(0/14)"
        FreqPresets(14).Freq = 603
        FreqPresets(15).Ch = "(0/15)"
        FreqPresets(15).Freq = 605.575
        FreqPresets(16).Ch = "(0/16)"
        FreqPresets(16).Freq = 607.875

        ' As in 572-596 A, the limits are the outer presets, 584.2 and 607.875, not the band edges
        ' named in Range.
        cls.LowerRangeLimit = 584.2
        cls.UpperRangeLimit = 607.875

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "584-608 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{8A4CE9BD-DDFF-4a58-B184-AC77F5B8A606}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        cls.Basic_Edition = True

        PresetModels.add(cls)

        cls = Nothing


    End Sub

    ''' <summary>
    ''' Builds the 584-608 B preset. All sixteen frequencies, entries 13 to 16 included, are those
    ''' of Senn_506_530_B plus 78; for example, 518.625 + 78 = 596.625.
    ''' </summary>
    Public Sub Senn_584_608_B()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1)"
        FreqPresets(1).Freq = 590.125
        FreqPresets(2).Ch = "(2)"
        FreqPresets(2).Freq = 590.625
        FreqPresets(3).Ch = "(3)"
        FreqPresets(3).Freq = 591.375
        FreqPresets(4).Ch = "(4)"
        FreqPresets(4).Freq = 592.375
        FreqPresets(5).Ch = "(5)"
        FreqPresets(5).Freq = 593.875
        FreqPresets(6).Ch = "(6)"
        FreqPresets(6).Freq = 595.875
        FreqPresets(7).Ch = "(7)"
        FreqPresets(7).Freq = 602.125
        FreqPresets(8).Ch = "(8)"
        FreqPresets(8).Freq = 602.625
        FreqPresets(9).Ch = "(9)"
        FreqPresets(9).Freq = 603.375
        FreqPresets(10).Ch = "(10)"
        FreqPresets(10).Freq = 604.375
        FreqPresets(11).Ch = "(11)"
        FreqPresets(11).Freq = 605.875
        FreqPresets(12).Ch = "(12)"
        FreqPresets(12).Freq = 607.875
        FreqPresets(13).Ch = "(13)"
        FreqPresets(13).Freq = 596.625
        FreqPresets(14).Ch = "(14)"
        FreqPresets(14).Freq = 601.7
        FreqPresets(15).Ch = "(15)"
        FreqPresets(15).Freq = 602.425
        FreqPresets(16).Ch = "(16)"
        FreqPresets(16).Freq = 604.15

        ' The lower limit is entry 1 at 590.125, not 584 as in Range, so 584 to 590.125 lies
        ' outside the limits. The span is 17.75, the same as 506-530 B.
        cls.LowerRangeLimit = 590.125
        cls.UpperRangeLimit = 607.875

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "584-608 B"
        cls.FreqStep = 0.005

        Dim G As New Guid("{CD240D1C-C1DF-4502-8987-C4762B174B2A}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing
    End Sub

    ''' <summary>
    ''' Builds the 614-638 preset with "(1/n)" labels, using the 572-596 A frequencies plus 42.
    ''' </summary>
    Public Sub Senn_614_638()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1/1)"
        FreqPresets(1).Freq = 614.2
        FreqPresets(2).Ch = "(1/2)"
        FreqPresets(2).Freq = 614.7
        FreqPresets(3).Ch = "(1/3)"
        FreqPresets(3).Freq = 615.6
        FreqPresets(4).Ch = "(1/4)"
        FreqPresets(4).Freq = 616.2
        FreqPresets(5).Ch = "(1/5)"
        FreqPresets(5).Freq = 617.2
        FreqPresets(6).Ch = "(1/6)"
        FreqPresets(6).Freq = 618.4
        FreqPresets(7).Ch = "(1/7)"
        FreqPresets(7).Freq = 619.1
        FreqPresets(8).Ch = "(1/8)"
        FreqPresets(8).Freq = 619.5
        FreqPresets(9).Ch = "(1/9)"
        FreqPresets(9).Freq = 626.125
        FreqPresets(10).Ch = "(1/10)"
        FreqPresets(10).Freq = 628.275
        FreqPresets(11).Ch = "(1/11)"
        FreqPresets(11).Freq = 629
        FreqPresets(12).Ch = "(1/12)"
        FreqPresets(12).Freq = 630.275
        FreqPresets(13).Ch = "(1/13)"
        FreqPresets(13).Freq = 632.125
        FreqPresets(14).Ch = "(1/14)"
        FreqPresets(14).Freq = 633
        FreqPresets(15).Ch = "(1/15)"
        FreqPresets(15).Freq = 635.575
        FreqPresets(16).Ch = "(1/16)"
        FreqPresets(16).Freq = 637.875

        ' Unlike 572-596 A and 584-608 A, which share its pattern, this model uses the round edges
        ' 614 and 638 as limits. That leaves 0.2 below entry 1 and 0.125 above entry 16.
        cls.LowerRangeLimit = 614.0
        cls.UpperRangeLimit = 638.0

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "614-638"
        cls.FreqStep = 0.005

        Dim G As New Guid("{F0C377FC-15F7-441f-B6D3-B6E96640267C}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing



    End Sub

    ''' <summary>
    ''' Builds the 638-662 A preset; its frequencies are those of Senn_560_584_A plus 78 (for
    ''' example, 561 + 78 = 639). With no access modifier, a module procedure is Public, like the
    ''' other routines.
    ''' </summary>
    Sub Senn_638_662_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1)"
        FreqPresets(1).Freq = 638.125
        FreqPresets(2).Ch = "(2)"
        FreqPresets(2).Freq = 639
        FreqPresets(3).Ch = "(3)"
        FreqPresets(3).Freq = 641.575
        FreqPresets(4).Ch = "(4)"
        FreqPresets(4).Freq = 643.875
        FreqPresets(5).Ch = "(5)"
        FreqPresets(5).Freq = 644.5
        FreqPresets(6).Ch = "(6)"
        FreqPresets(6).Freq = 646.65
        FreqPresets(7).Ch = "(7)"
        FreqPresets(7).Freq = 647.775
        FreqPresets(8).Ch = "(8)"
        FreqPresets(8).Freq = 648.25
        FreqPresets(9).Ch = "(9)"
        FreqPresets(9).Freq = 656.2
        FreqPresets(10).Ch = "(10)"
        FreqPresets(10).Freq = 656.7
        FreqPresets(11).Ch = "(11)"
        FreqPresets(11).Freq = 657.6
        FreqPresets(12).Ch = "(12)"
        FreqPresets(12).Freq = 658.2
        FreqPresets(13).Ch = "(13)"
        FreqPresets(13).Freq = 659.2
        FreqPresets(14).Ch = "(14)"
        FreqPresets(14).Freq = 660.4
        FreqPresets(15).Ch = "(15)"
        FreqPresets(15).Freq = 661.1
        FreqPresets(16).Ch = "(16)"
        FreqPresets(16).Freq = 661.5

        ' The round band edges 638 and 662 serve as limits. This leaves 0.125 below entry 1 and
        ' 0.5 above entry 16, the same margins as 560-584 A.
        cls.LowerRangeLimit = 638.0
        cls.UpperRangeLimit = 662.0

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "638-662 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{58EAF408-DD3A-45d5-9C23-30684C09AED3}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        ' Flagged Basic_Edition after LoadPresets, in the same order as the other flagged models.
        cls.Basic_Edition = True

        PresetModels.add(cls)

        cls = Nothing

    End Sub
    ''' <summary>
    ''' Builds the 638-662 B preset with "(n)" labels, again using the round edges 638 and 662 as
    ''' limits.
    ''' </summary>
    Sub Senn_638_662_B()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1)"
        FreqPresets(1).Freq = 638.125
        FreqPresets(2).Ch = "(2)"
        FreqPresets(2).Freq = 638.625
        FreqPresets(3).Ch = "(3)"
        FreqPresets(3).Freq = 639.375
        FreqPresets(4).Ch = "(4)"
        FreqPresets(4).Freq = 647.375
        FreqPresets(5).Ch = "(5)"
        FreqPresets(5).Freq = 641.875
        FreqPresets(6).Ch = "(6)"
        FreqPresets(6).Freq = 643.875
        FreqPresets(7).Ch = "(7)"
        FreqPresets(7).Freq = 650.125
        FreqPresets(8).Ch = "(8)"
        FreqPresets(8).Freq = 650.625
        FreqPresets(9).Ch = "(9)"
        FreqPresets(9).Freq = 651.375
        FreqPresets(10).Ch = "(10)"
        FreqPresets(10).Freq = 652.375
        FreqPresets(11).Ch = "(11)"
        FreqPresets(11).Freq = 653.875
        FreqPresets(12).Ch = "(12)"
        FreqPresets(12).Freq = 655.875
        FreqPresets(13).Ch = "(13)"
        ' Entry 13 at 638.425 sits between entries 1 and 2, so, as in the other B tables, index
        ' order is not frequency order.
        FreqPresets(13).Freq = 638.425
        FreqPresets(14).Ch = "(14)"
        FreqPresets(14).Freq = 640.15
        FreqPresets(15).Ch = "(15)"
        FreqPresets(15).Freq = 645.2
        FreqPresets(16).Ch = "(16)"
        FreqPresets(16).Freq = 649.525

        cls.LowerRangeLimit = 638.0
        cls.UpperRangeLimit = 662.0

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "638-662 B"
        cls.FreqStep = 0.005

        Dim G As New Guid("{D6516780-B7B1-495e-9513-B0CEB03B6C5B}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing

    End Sub

    ''' <summary>
    ''' Builds the 674-698 A preset; its frequencies are those of Senn_560_584_A plus 114 (for
    ''' example, 560.125 + 114 = 674.125).
    ''' </summary>
    Public Sub Senn_674_697_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(0/1)"
        FreqPresets(1).Freq = 674.125
        FreqPresets(2).Ch = "(0/2)"
        FreqPresets(2).Freq = 675
        FreqPresets(3).Ch = "(0/3)"
        FreqPresets(3).Freq = 677.575
        FreqPresets(4).Ch = "(0/4)"
        FreqPresets(4).Freq = 679.875
        FreqPresets(5).Ch = "(0/5)"
        FreqPresets(5).Freq = 680.5
        FreqPresets(6).Ch = "(0/6)"
        FreqPresets(6).Freq = 682.65
        FreqPresets(7).Ch = "(0/7)"
        FreqPresets(7).Freq = 683.775
        FreqPresets(8).Ch = "(0/8)"
        FreqPresets(8).Freq = 684.25
        FreqPresets(9).Ch = "(0/9)"
        FreqPresets(9).Freq = 692.2
        FreqPresets(10).Ch = "(0/10)"
        FreqPresets(10).Freq = 692.7
        FreqPresets(11).Ch = "(0/11)"
        FreqPresets(11).Freq = 693.6
        FreqPresets(12).Ch = "(0/12)"
        FreqPresets(12).Freq = 694.2
        FreqPresets(13).Ch = "(0/13)"
        FreqPresets(13).Freq = 695.2
        FreqPresets(14).Ch = "(0/14)"
        FreqPresets(14).Freq = 696.4
        FreqPresets(15).Ch = "(0/15)"
        FreqPresets(15).Freq = 697.1
        FreqPresets(16).Ch = "(0/16)"
        FreqPresets(16).Freq = 697.5

        ' The limits equal entries 1 and 16, 674.125 and 697.5, giving a span of 23.375, or 4675
        ' steps of 0.005.
        cls.LowerRangeLimit = 674.125
        cls.UpperRangeLimit = 697.5

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "674-698 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{2A356FD9-1E87-45c1-9D7C-0E464C8E7ADA}")
        cls.Guid = G

        cls.LoadPresets()
        ' Not flagged Basic_Edition, unlike the 560-584 A model whose pattern it shares.
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing

    End Sub

    ''' <summary>
    ''' Builds the 674-698 B preset; its first twelve frequencies are those of Senn_560_584_B plus
    ''' 114 (for example, 577.875 + 114 = 691.875).
    ''' </summary>
    Sub Senn_674_697_B()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(1/1)"
        FreqPresets(1).Freq = 674.125
        FreqPresets(2).Ch = "(1/2)"
        FreqPresets(2).Freq = 674.625
        FreqPresets(3).Ch = "(1/3)"
        FreqPresets(3).Freq = 675.375
        FreqPresets(4).Ch = "(1/4)"
        FreqPresets(4).Freq = 676.375
        FreqPresets(5).Ch = "(1/5)"
        FreqPresets(5).Freq = 677.875
        FreqPresets(6).Ch = "(1/6)"
        FreqPresets(6).Freq = 679.875
        FreqPresets(7).Ch = "(1/7)"
        FreqPresets(7).Freq = 686.125
        FreqPresets(8).Ch = "(1/8)"
        FreqPresets(8).Freq = 686.625
        FreqPresets(9).Ch = "(1/9)"
        FreqPresets(9).Freq = 687.375
        FreqPresets(10).Ch = "(1/10)"
        FreqPresets(10).Freq = 688.375
        FreqPresets(11).Ch = "(1/11)"
        FreqPresets(11).Freq = 689.875
        FreqPresets(12).Ch = "(1/12)"
        FreqPresets(12).Freq = 691.875
        FreqPresets(13).Ch = "(1/13)"
        FreqPresets(13).Freq = 674.425
        FreqPresets(14).Ch = "(1/14)"
        FreqPresets(14).Freq = 676.15
        FreqPresets(15).Ch = "(1/15)"
        FreqPresets(15).Freq = 681.2
        FreqPresets(16).Ch = "(1/16)"
        FreqPresets(16).Freq = 685.525

        ' The upper limit is entry 12 at 691.875, the highest preset, because entries 13 to 16 all
        ' lie lower (674.425 to 685.525). The span is 17.75, as in 506-530 B.
        cls.LowerRangeLimit = 674.125
        cls.UpperRangeLimit = 691.875

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "674-698 B"
        cls.FreqStep = 0.005

        Dim G As New Guid("{1A6AE5C9-8747-4af1-B3A4-7EE8202C11A7}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        PresetModels.add(cls)

        cls = Nothing

    End Sub

    ''' <summary>
    ''' Builds the 722-746 A preset from the 572-596 A pattern plus 150; for example, 595.875 + 150
    ''' = 745.875.
    ''' </summary>
    Public Sub Senn_722_746_A()

        ReDim FreqPresets(16)

        Dim cls As New clsSystem

        FreqPresets(1).Ch = "(0/1)"
        FreqPresets(1).Freq = 722.2
        FreqPresets(2).Ch = "(0/2)"
        FreqPresets(2).Freq = 722.7
        FreqPresets(3).Ch = "(0/3)"
        FreqPresets(3).Freq = 723.6
        FreqPresets(4).Ch = "(0/4)"
        FreqPresets(4).Freq = 724.2
        FreqPresets(5).Ch = "(0/5)"
        FreqPresets(5).Freq = 725.2
        FreqPresets(6).Ch = "(0/6)"
        FreqPresets(6).Freq = 726.4
        FreqPresets(7).Ch = "(0/7)"
        FreqPresets(7).Freq = 727.1
        FreqPresets(8).Ch = "(0/8)"
        FreqPresets(8).Freq = 727.5
        FreqPresets(9).Ch = "(0/9)"
        FreqPresets(9).Freq = 734.125
        FreqPresets(10).Ch = "(0/10)"
        FreqPresets(10).Freq = 736.275
        FreqPresets(11).Ch = "(0/11)"
        FreqPresets(11).Freq = 737
        FreqPresets(12).Ch = "(0/12)"
        FreqPresets(12).Freq = 738.275
        FreqPresets(13).Ch = "(0/13)"
        FreqPresets(13).Freq = 740.125
        FreqPresets(14).Ch = "(0/14)"
        FreqPresets(14).Freq = 741
        FreqPresets(15).Ch = "(0/15)"
        FreqPresets(15).Freq = 743.575
        FreqPresets(16).Ch = "(0/16)"
        FreqPresets(16).Freq = 745.875

        ' The round band edges serve as limits. This leaves 0.2 below entry 1 at 722.2 and 0.125
        ' above entry 16 at 745.875, the same margins as 614-638.
        cls.LowerRangeLimit = 722
        cls.UpperRangeLimit = 746

        cls.Make = "Senn"
        cls.Model = " "
        cls.Range = "722-746 A"
        cls.FreqStep = 0.005

        Dim G As New Guid("{BBD6BF86-BFF7-4132-812D-21CB1A440777}")
        cls.Guid = G

        cls.LoadPresets()
        cls.IsPrebuilt = True
        ' The last of the five Basic_Edition models, flagged after LoadPresets and before the
        ' model is added.
        cls.Basic_Edition = True

        PresetModels.add(cls)

        ' Only the local variable is cleared; the model remains in whatever PresetModels.add
        ' stored.
        cls = Nothing


    End Sub



End Module
End Namespace
