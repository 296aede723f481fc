' Builds the frequency table for one wireless microphone preset model and registers it as a
' prebuilt model. The routine first fills the shared FreqPresets array with every group/channel
' frequency. It then describes the model on a new clsSystem object, with its range limits,
' identity and a fixed Guid, calls LoadPresets and adds the object to PresetModels. The table has
' to be complete before LoadPresets runs, because nothing here passes the table to the object.
Namespace DRALAVIA
Partial Module basPresetModels


#Region "Shure Models"

#Region "SLX_Groups"


#End Region

    ''' <summary>
    ''' The table has 123 entries, grouped by the first number of the label, group 1 through group
    ''' 16. Inside each group the frequencies rise with the channel number. Adding or removing an
    ''' entry means changing the ReDim bound to match the highest index used.
    ''' </summary>
    Sub Shure_SLX_P4_Groups()
        ' ReDim without Preserve throws away whatever FreqPresets held before, so each call
        ' rebuilds the table from scratch. Index 0 is never assigned and keeps its default values,
        ' so the real entries run from 1 to 123.
        ReDim FreqPresets(123)

        ' Every property set below goes onto this object.
        Dim M As New clsSystem

        ' Ch is a comma-separated list of group/channel labels, and every label in it uses the
        ' same frequency. Here channel 1 of group 1 and channel 1 of group 10 share 702.2, so that
        ' frequency is stored once.
        FreqPresets(1).Ch = "1/1, 10/1" : FreqPresets(1).Freq = 702.2
        FreqPresets(2).Ch = "1/2" : FreqPresets(2).Freq = 704.2
        FreqPresets(3).Ch = "1/3, 2/3" : FreqPresets(3).Freq = 707.2
        FreqPresets(4).Ch = "1/4" : FreqPresets(4).Freq = 709.425
        FreqPresets(5).Ch = "1/5" : FreqPresets(5).Freq = 711.0
        FreqPresets(6).Ch = "1/6" : FreqPresets(6).Freq = 713.675
        FreqPresets(7).Ch = "1/7" : FreqPresets(7).Freq = 715.575
        FreqPresets(8).Ch = "1/8" : FreqPresets(8).Freq = 717.05
        FreqPresets(9).Ch = "1/9" : FreqPresets(9).Freq = 719.15
        FreqPresets(10).Ch = "1/10, 2/10" : FreqPresets(10).Freq = 720.8
        FreqPresets(11).Ch = "1/11" : FreqPresets(11).Freq = 722.025
        FreqPresets(12).Ch = "1/12, 5/10" : FreqPresets(12).Freq = 724.25

        ' A channel already listed in an earlier combined label gets no entry of its own. So group
        ' 2 has no separate 2/3 or 2/10; those are in entries 3 and 10 with 1/3 and 1/10.
        FreqPresets(13).Ch = "2/1, 5/1" : FreqPresets(13).Freq = 703.75
        FreqPresets(14).Ch = "2/2" : FreqPresets(14).Freq = 705.975
        FreqPresets(15).Ch = "2/4" : FreqPresets(15).Freq = 708.85
        FreqPresets(16).Ch = "2/5" : FreqPresets(16).Freq = 710.95
        FreqPresets(17).Ch = "2/6" : FreqPresets(17).Freq = 712.425
        FreqPresets(18).Ch = "2/7" : FreqPresets(18).Freq = 714.325
        FreqPresets(19).Ch = "2/8, 13/7" : FreqPresets(19).Freq = 717.0
        FreqPresets(20).Ch = "2/9" : FreqPresets(20).Freq = 718.575
        FreqPresets(21).Ch = "2/11" : FreqPresets(21).Freq = 723.8
        FreqPresets(22).Ch = "2/12" : FreqPresets(22).Freq = 725.8

        FreqPresets(23).Ch = "3/1" : FreqPresets(23).Freq = 703.65
        FreqPresets(24).Ch = "3/2" : FreqPresets(24).Freq = 705.65
        FreqPresets(25).Ch = "3/3" : FreqPresets(25).Freq = 708.65
        FreqPresets(26).Ch = "3/4" : FreqPresets(26).Freq = 710.875
        FreqPresets(27).Ch = "3/5" : FreqPresets(27).Freq = 712.45
        FreqPresets(28).Ch = "3/6" : FreqPresets(28).Freq = 715.125
        FreqPresets(29).Ch = "3/7" : FreqPresets(29).Freq = 717.025
        FreqPresets(30).Ch = "3/8, 7/7" : FreqPresets(30).Freq = 718.5
        FreqPresets(31).Ch = "3/9" : FreqPresets(31).Freq = 720.6
        FreqPresets(32).Ch = "3/10" : FreqPresets(32).Freq = 722.25
        FreqPresets(33).Ch = "3/11" : FreqPresets(33).Freq = 723.475
        FreqPresets(34).Ch = "3/12" : FreqPresets(34).Freq = 725.7

        FreqPresets(35).Ch = "4/1" : FreqPresets(35).Freq = 702.75
        FreqPresets(36).Ch = "4/2" : FreqPresets(36).Freq = 704.5
        ' Several channels of group 5 come from group 4's entries above: 5/2, 5/3, 5/7 and 5/8
        ' share 705.75, 708.25, 718.75 and 721.25.
        FreqPresets(37).Ch = "4/3, 5/2" : FreqPresets(37).Freq = 705.75
        FreqPresets(38).Ch = "4/4, 5/3" : FreqPresets(38).Freq = 708.25
        FreqPresets(39).Ch = "4/5" : FreqPresets(39).Freq = 711.25
        FreqPresets(40).Ch = "4/6" : FreqPresets(40).Freq = 712.5
        FreqPresets(41).Ch = "4/7" : FreqPresets(41).Freq = 715.25
        FreqPresets(42).Ch = "4/8, 5/7" : FreqPresets(42).Freq = 718.75
        FreqPresets(43).Ch = "4/9, 5/8" : FreqPresets(43).Freq = 721.25
        FreqPresets(44).Ch = "4/10" : FreqPresets(44).Freq = 723.25

        FreqPresets(45).Ch = "5/4" : FreqPresets(45).Freq = 711.75
        FreqPresets(46).Ch = "5/5, 15/5" : FreqPresets(46).Freq = 714.5
        FreqPresets(47).Ch = "5/6" : FreqPresets(47).Freq = 715.75
        FreqPresets(48).Ch = "5/9" : FreqPresets(48).Freq = 722.5

        ' At 702.1 this is the lowest frequency in the table, and it becomes the value of
        ' LowerRangeLimit below.
        FreqPresets(49).Ch = "6/1, 14/1" : FreqPresets(49).Freq = 702.1
        FreqPresets(50).Ch = "6/2" : FreqPresets(50).Freq = 704.025
        FreqPresets(51).Ch = "6/3, 16/2" : FreqPresets(51).Freq = 705.5
        FreqPresets(52).Ch = "6/4" : FreqPresets(52).Freq = 708.5
        FreqPresets(53).Ch = "6/5" : FreqPresets(53).Freq = 710.1
        FreqPresets(54).Ch = "6/6, 7/4" : FreqPresets(54).Freq = 712.025
        FreqPresets(55).Ch = "6/7" : FreqPresets(55).Freq = 713.5
        FreqPresets(56).Ch = "6/8" : FreqPresets(56).Freq = 717.3
        FreqPresets(57).Ch = "6/9, 7/9" : FreqPresets(57).Freq = 725.3

        FreqPresets(58).Ch = "7/1" : FreqPresets(58).Freq = 704.775
        FreqPresets(59).Ch = "7/2" : FreqPresets(59).Freq = 706.225
        FreqPresets(60).Ch = "7/3" : FreqPresets(60).Freq = 710.5
        FreqPresets(61).Ch = "7/5" : FreqPresets(61).Freq = 714.225
        FreqPresets(62).Ch = "7/6" : FreqPresets(62).Freq = 716.9
        FreqPresets(63).Ch = "7/8" : FreqPresets(63).Freq = 720.775

        FreqPresets(64).Ch = "8/1" : FreqPresets(64).Freq = 702.3
        FreqPresets(65).Ch = "8/2" : FreqPresets(65).Freq = 704.975
        FreqPresets(66).Ch = "8/3" : FreqPresets(66).Freq = 706.775
        FreqPresets(67).Ch = "8/4" : FreqPresets(67).Freq = 709.1
        ' A label can join more than two groups. Channel 5 of group 8, channel 4 of group 9 and
        ' channel 3 of group 14 all use 710.3.
        FreqPresets(68).Ch = "8/5, 9/4, 14/3" : FreqPresets(68).Freq = 710.3
        FreqPresets(69).Ch = "8/6, 9/5" : FreqPresets(69).Freq = 712.225
        FreqPresets(70).Ch = "8/7" : FreqPresets(70).Freq = 714.775
        FreqPresets(71).Ch = "8/8" : FreqPresets(71).Freq = 716.7
        FreqPresets(72).Ch = "8/9" : FreqPresets(72).Freq = 724.0
        ' At 725.9 this is the highest frequency in the table, and it becomes the value of
        ' UpperRangeLimit below.
        FreqPresets(73).Ch = "8/10, 13/10, 15/10" : FreqPresets(73).Freq = 725.9

        FreqPresets(74).Ch = "9/1" : FreqPresets(74).Freq = 703.0
        FreqPresets(75).Ch = "9/2" : FreqPresets(75).Freq = 706.025
        FreqPresets(76).Ch = "9/3" : FreqPresets(76).Freq = 708.0
        FreqPresets(77).Ch = "9/6" : FreqPresets(77).Freq = 716.0
        FreqPresets(78).Ch = "9/7" : FreqPresets(78).Freq = 717.1
        FreqPresets(79).Ch = "9/8" : FreqPresets(79).Freq = 719.0
        FreqPresets(80).Ch = "9/9" : FreqPresets(80).Freq = 720.225
        FreqPresets(81).Ch = "9/10" : FreqPresets(81).Freq = 722.775
        FreqPresets(82).Ch = "9/11, 15/9" : FreqPresets(82).Freq = 724.7

        FreqPresets(83).Ch = "10/2" : FreqPresets(83).Freq = 703.3
        FreqPresets(84).Ch = "10/3, 14/2, 15/2" : FreqPresets(84).Freq = 704.7
        FreqPresets(85).Ch = "10/4" : FreqPresets(85).Freq = 705.8
        FreqPresets(86).Ch = "10/5" : FreqPresets(86).Freq = 707.675
        FreqPresets(87).Ch = "10/6" : FreqPresets(87).Freq = 708.775

        FreqPresets(88).Ch = "11/1" : FreqPresets(88).Freq = 710.2
        FreqPresets(89).Ch = "11/2" : FreqPresets(89).Freq = 711.3
        FreqPresets(90).Ch = "11/3" : FreqPresets(90).Freq = 712.7
        FreqPresets(91).Ch = "11/4" : FreqPresets(91).Freq = 713.8
        FreqPresets(92).Ch = "11/5" : FreqPresets(92).Freq = 715.675
        FreqPresets(93).Ch = "11/6" : FreqPresets(93).Freq = 716.775

        FreqPresets(94).Ch = "12/1" : FreqPresets(94).Freq = 718.2
        FreqPresets(95).Ch = "12/2" : FreqPresets(95).Freq = 719.3
        FreqPresets(96).Ch = "12/3" : FreqPresets(96).Freq = 720.7
        FreqPresets(97).Ch = "12/4" : FreqPresets(97).Freq = 721.8
        FreqPresets(98).Ch = "12/5" : FreqPresets(98).Freq = 723.675

        FreqPresets(99).Ch = "13/1" : FreqPresets(99).Freq = 702.55
        FreqPresets(100).Ch = "13/2" : FreqPresets(100).Freq = 705.6
        FreqPresets(101).Ch = "13/3" : FreqPresets(101).Freq = 707.5
        FreqPresets(102).Ch = "13/4" : FreqPresets(102).Freq = 709.0
        FreqPresets(103).Ch = "13/5, 15/4" : FreqPresets(103).Freq = 711.5
        FreqPresets(104).Ch = "13/6" : FreqPresets(104).Freq = 715.1
        FreqPresets(105).Ch = "13/8" : FreqPresets(105).Freq = 720.0
        FreqPresets(106).Ch = "13/9" : FreqPresets(106).Freq = 723.5

        FreqPresets(107).Ch = "14/4" : FreqPresets(107).Freq = 712.4
        FreqPresets(108).Ch = "14/5" : FreqPresets(108).Freq = 714.0
        FreqPresets(109).Ch = "14/6" : FreqPresets(109).Freq = 716.5
        FreqPresets(110).Ch = "14/7" : FreqPresets(110).Freq = 719.4
        FreqPresets(111).Ch = "14/8" : FreqPresets(111).Freq = 721.3

        FreqPresets(112).Ch = "15/1" : FreqPresets(112).Freq = 702.7
        FreqPresets(113).Ch = "15/3" : FreqPresets(113).Freq = 709.45
        FreqPresets(114).Ch = "15/6" : FreqPresets(114).Freq = 716.55
        FreqPresets(115).Ch = "15/7" : FreqPresets(115).Freq = 719.9
        FreqPresets(116).Ch = "15/8" : FreqPresets(116).Freq = 722.0

        FreqPresets(117).Ch = "16/1" : FreqPresets(117).Freq = 702.5
        FreqPresets(118).Ch = "16/3" : FreqPresets(118).Freq = 707.0
        FreqPresets(119).Ch = "16/4" : FreqPresets(119).Freq = 712.2
        FreqPresets(120).Ch = "16/5" : FreqPresets(120).Freq = 714.1
        FreqPresets(121).Ch = "16/6" : FreqPresets(121).Freq = 716.4
        FreqPresets(122).Ch = "16/7" : FreqPresets(122).Freq = 719.5
        FreqPresets(123).Ch = "16/8" : FreqPresets(123).Freq = 722.2

        With M
            ' Both limits are set to the exact lowest and highest values in the table (entries 49
            ' and 73). Any new entry outside 702.1 to 725.9 would also need these limits widened.
            .LowerRangeLimit = 702.1
            .UpperRangeLimit = 725.9

            ' Make, Model and Range describe this preset as the Shure SLX P4 group table.
            .Make = "Shure"
            .Model = "SLX"
            .Range = "P4 Groups"
            ' The Guid is a fixed literal, so this model has the same identifier every time the
            ' routine runs.
            Dim Guid As New System.Guid("{81219FBC-2190-4599-857C-6235A733BB8D}")
            .Guid = Guid
            ' This call comes after the table is filled and the limits, names and Guid are set.
            ' Moving it earlier would run LoadPresets while FreqPresets is still empty or only
            ' partly filled.
            .LoadPresets()
            ' Both flags are set after LoadPresets, right before the object is added to
            ' PresetModels.
            .IsPrebuilt = True
            .Basic_Edition = True
            ' The object is added to the shared PresetModels collection only once it is fully set
            ' up. Each call to this routine adds another entry.
            PresetModels.add(M)
        End With

        ' This clears only the local variable. The object handed to PresetModels.add stays
        ' wherever that call placed it.
        M = Nothing

    End Sub


#End Region


End Module
End Namespace
