Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Builds the Shure ULX "M1 Groups" preset and appends it to PresetModels. Each call overwrites
    ''' the shared FreqPresets table. Each call also appends another model with the same Guid,
    ''' because nothing here checks whether one is already present.
    ''' </summary>
    Public Sub Shure_ULX_M1_Groups()
        ' Upper bound 196 gives slots 0 to 196, and ReDim without Preserve drops whatever the
        ' table held before. The bound must equal the last index written below: 6 groups of 20
        ' plus 4 groups of 19 is 120 + 76 = 196. Adding or removing a channel means changing this
        ' bound and renumbering every later index by hand.
        ReDim FreqPresets(196)
        ' A new clsSystem is created on every call, so each call appends a distinct object even
        ' though the Guid assigned below is identical each time. None of its fields are set until
        ' the whole frequency table has been filled.
        Dim NewModel As New clsSystem
        ' Filling starts at index 1, so slot 0 is never assigned here and keeps its default value.
        ' Each Ch label reads "G<group>, C<channel>". Within a group the frequencies are listed in
        ' rising order, and every value is a multiple of 0.025.
        FreqPresets(1).Ch = "G1, C1" : FreqPresets(1).Freq = 663.025
        ' In group 1 the array index equals the channel number, so FreqPresets(n) is "G1, Cn" for
        ' n from 1 to 20. For groups 1 to 6 in general, the index is 20 × (group − 1) + channel.
        FreqPresets(2).Ch = "G1, C2" : FreqPresets(2).Freq = 663.725
        FreqPresets(3).Ch = "G1, C3" : FreqPresets(3).Freq = 665.7
        FreqPresets(4).Ch = "G1, C4" : FreqPresets(4).Freq = 667.4
        FreqPresets(5).Ch = "G1, C5" : FreqPresets(5).Freq = 668.05
        FreqPresets(6).Ch = "G1, C6" : FreqPresets(6).Freq = 671.475
        FreqPresets(7).Ch = "G1, C7" : FreqPresets(7).Freq = 672.75
        FreqPresets(8).Ch = "G1, C8" : FreqPresets(8).Freq = 676.525
        FreqPresets(9).Ch = "G1, C9" : FreqPresets(9).Freq = 678.45
        FreqPresets(10).Ch = "G1, C10" : FreqPresets(10).Freq = 683.25
        ' Neighbouring channels are unevenly spaced. From C10 to C11 the step is 686.175 − 683.25
        ' = 2.925, while from C11 to C12 it is only 686.75 − 686.175 = 0.575.
        FreqPresets(11).Ch = "G1, C11" : FreqPresets(11).Freq = 686.175
        FreqPresets(12).Ch = "G1, C12" : FreqPresets(12).Freq = 686.75
        FreqPresets(13).Ch = "G1, C13" : FreqPresets(13).Freq = 687.8
        FreqPresets(14).Ch = "G1, C14" : FreqPresets(14).Freq = 688.425
        FreqPresets(15).Ch = "G1, C15" : FreqPresets(15).Freq = 690.95
        FreqPresets(16).Ch = "G1, C16" : FreqPresets(16).Freq = 691.475
        FreqPresets(17).Ch = "G1, C17" : FreqPresets(17).Freq = 692.6
        FreqPresets(18).Ch = "G1, C18" : FreqPresets(18).Freq = 694.775
        FreqPresets(19).Ch = "G1, C19" : FreqPresets(19).Freq = 695.45
        FreqPresets(20).Ch = "G1, C20" : FreqPresets(20).Freq = 697.675
        ' Group 2 restarts at 662.225, below the last group 1 value of 697.675. Frequencies rise
        ' only within a group, so the table as a whole is not sorted by frequency, and a search
        ' over it cannot assume it is.
        FreqPresets(21).Ch = "G2, C1" : FreqPresets(21).Freq = 662.225
        FreqPresets(22).Ch = "G2, C2" : FreqPresets(22).Freq = 663.225
        ' 663.725 also appears as G1, C2. Several frequencies repeat across groups like this
        ' (678.95, 692.4, 681.85 and 695.4 among others), so only the Ch label tells such entries
        ' apart.
        FreqPresets(23).Ch = "G2, C3" : FreqPresets(23).Freq = 663.725
        FreqPresets(24).Ch = "G2, C4" : FreqPresets(24).Freq = 664.6
        FreqPresets(25).Ch = "G2, C5" : FreqPresets(25).Freq = 669.6
        FreqPresets(26).Ch = "G2, C6" : FreqPresets(26).Freq = 670.2
        FreqPresets(27).Ch = "G2, C7" : FreqPresets(27).Freq = 672.1
        FreqPresets(28).Ch = "G2, C8" : FreqPresets(28).Freq = 672.525
        FreqPresets(29).Ch = "G2, C9" : FreqPresets(29).Freq = 673.375
        FreqPresets(30).Ch = "G2, C10" : FreqPresets(30).Freq = 677.55
        FreqPresets(31).Ch = "G2, C11" : FreqPresets(31).Freq = 678.95
        FreqPresets(32).Ch = "G2, C12" : FreqPresets(32).Freq = 684.1
        FreqPresets(33).Ch = "G2, C13" : FreqPresets(33).Freq = 686.225
        FreqPresets(34).Ch = "G2, C14" : FreqPresets(34).Freq = 686.85
        FreqPresets(35).Ch = "G2, C15" : FreqPresets(35).Freq = 688.8
        FreqPresets(36).Ch = "G2, C16" : FreqPresets(36).Freq = 689.975
        FreqPresets(37).Ch = "G2, C17" : FreqPresets(37).Freq = 692.275
        FreqPresets(38).Ch = "G2, C18" : FreqPresets(38).Freq = 695.275
        FreqPresets(39).Ch = "G2, C19" : FreqPresets(39).Freq = 696.525
        FreqPresets(40).Ch = "G2, C20" : FreqPresets(40).Freq = 697.075
        ' G3, C1 lands at 20 × 2 + 1 = 41, one past the last slot of group 2. A slip in any index
        ' here would overwrite a neighbouring group's entry or leave a slot unfilled.
        FreqPresets(41).Ch = "G3, C1" : FreqPresets(41).Freq = 662.35
        FreqPresets(42).Ch = "G3, C2" : FreqPresets(42).Freq = 664.45
        FreqPresets(43).Ch = "G3, C3" : FreqPresets(43).Freq = 665.525
        FreqPresets(44).Ch = "G3, C4" : FreqPresets(44).Freq = 667.175
        FreqPresets(45).Ch = "G3, C5" : FreqPresets(45).Freq = 667.975
        FreqPresets(46).Ch = "G3, C6" : FreqPresets(46).Freq = 669.525
        ' 670.75 here (G3, C7, index 47) appears again as G6, C4 at index 104, another cross-group
        ' repeat.
        FreqPresets(47).Ch = "G3, C7" : FreqPresets(47).Freq = 670.75
        FreqPresets(48).Ch = "G3, C8" : FreqPresets(48).Freq = 672.35
        FreqPresets(49).Ch = "G3, C9" : FreqPresets(49).Freq = 675.55
        FreqPresets(50).Ch = "G3, C10" : FreqPresets(50).Freq = 676.425
        FreqPresets(51).Ch = "G3, C11" : FreqPresets(51).Freq = 678.3
        FreqPresets(52).Ch = "G3, C12" : FreqPresets(52).Freq = 684.5
        FreqPresets(53).Ch = "G3, C13" : FreqPresets(53).Freq = 685.3
        FreqPresets(54).Ch = "G3, C14" : FreqPresets(54).Freq = 687.65
        FreqPresets(55).Ch = "G3, C15" : FreqPresets(55).Freq = 689.125
        FreqPresets(56).Ch = "G3, C16" : FreqPresets(56).Freq = 691.675
        FreqPresets(57).Ch = "G3, C17" : FreqPresets(57).Freq = 694.8
        FreqPresets(58).Ch = "G3, C18" : FreqPresets(58).Freq = 695.4
        FreqPresets(59).Ch = "G3, C19" : FreqPresets(59).Freq = 696.275
        FreqPresets(60).Ch = "G3, C20" : FreqPresets(60).Freq = 697.45
        ' G4 starts at 20 × 3 + 1 = 61. Group starts for the 20-channel groups are 1, 21, 41, 61,
        ' 81 and 101.
        FreqPresets(61).Ch = "G4, C1" : FreqPresets(61).Freq = 662.75
        FreqPresets(62).Ch = "G4, C2" : FreqPresets(62).Freq = 663.55
        FreqPresets(63).Ch = "G4, C3" : FreqPresets(63).Freq = 664.725
        FreqPresets(64).Ch = "G4, C4" : FreqPresets(64).Freq = 665.5
        FreqPresets(65).Ch = "G4, C5" : FreqPresets(65).Freq = 668.6
        FreqPresets(66).Ch = "G4, C6" : FreqPresets(66).Freq = 672.725
        ' Worked check of the index rule: G4, C7 gives 20 × (4 − 1) + 7 = 67, which is the index
        ' written here.
        FreqPresets(67).Ch = "G4, C7" : FreqPresets(67).Freq = 673.4
        FreqPresets(68).Ch = "G4, C8" : FreqPresets(68).Freq = 674.7
        FreqPresets(69).Ch = "G4, C9" : FreqPresets(69).Freq = 675.45
        FreqPresets(70).Ch = "G4, C10" : FreqPresets(70).Freq = 677.225
        FreqPresets(71).Ch = "G4, C11" : FreqPresets(71).Freq = 679.3
        FreqPresets(72).Ch = "G4, C12" : FreqPresets(72).Freq = 680.2
        FreqPresets(73).Ch = "G4, C13" : FreqPresets(73).Freq = 683.65
        FreqPresets(74).Ch = "G4, C14" : FreqPresets(74).Freq = 688.45
        FreqPresets(75).Ch = "G4, C15" : FreqPresets(75).Freq = 689.35
        FreqPresets(76).Ch = "G4, C16" : FreqPresets(76).Freq = 690.6
        FreqPresets(77).Ch = "G4, C17" : FreqPresets(77).Freq = 691.25
        FreqPresets(78).Ch = "G4, C18" : FreqPresets(78).Freq = 692.15
        FreqPresets(79).Ch = "G4, C19" : FreqPresets(79).Freq = 695.35
        FreqPresets(80).Ch = "G4, C20" : FreqPresets(80).Freq = 696.325
        ' G5, C1 sits at 20 × 4 + 1 = 81, so group 5 fills indexes 81 to 100.
        FreqPresets(81).Ch = "G5, C1" : FreqPresets(81).Freq = 662.45
        FreqPresets(82).Ch = "G5, C2" : FreqPresets(82).Freq = 662.95
        FreqPresets(83).Ch = "G5, C3" : FreqPresets(83).Freq = 665.4
        FreqPresets(84).Ch = "G5, C4" : FreqPresets(84).Freq = 666.225
        FreqPresets(85).Ch = "G5, C5" : FreqPresets(85).Freq = 671.2
        FreqPresets(86).Ch = "G5, C6" : FreqPresets(86).Freq = 672.475
        FreqPresets(87).Ch = "G5, C7" : FreqPresets(87).Freq = 673.475
        FreqPresets(88).Ch = "G5, C8" : FreqPresets(88).Freq = 674.1
        FreqPresets(89).Ch = "G5, C9" : FreqPresets(89).Freq = 675.3
        FreqPresets(90).Ch = "G5, C10" : FreqPresets(90).Freq = 677.375
        FreqPresets(91).Ch = "G5, C11" : FreqPresets(91).Freq = 678.375
        FreqPresets(92).Ch = "G5, C12" : FreqPresets(92).Freq = 678.975
        ' The literal 681.0 is simply 681; its trailing zero changes nothing. It is still a
        ' multiple of 0.025, like every other entry.
        FreqPresets(93).Ch = "G5, C13" : FreqPresets(93).Freq = 681.0
        FreqPresets(94).Ch = "G5, C14" : FreqPresets(94).Freq = 686.2
        FreqPresets(95).Ch = "G5, C15" : FreqPresets(95).Freq = 687.4
        FreqPresets(96).Ch = "G5, C16" : FreqPresets(96).Freq = 689.025
        FreqPresets(97).Ch = "G5, C17" : FreqPresets(97).Freq = 689.9
        FreqPresets(98).Ch = "G5, C18" : FreqPresets(98).Freq = 693.175
        FreqPresets(99).Ch = "G5, C19" : FreqPresets(99).Freq = 696.175
        FreqPresets(100).Ch = "G5, C20" : FreqPresets(100).Freq = 697.875
        ' Group 6 is the last group laid out with 20 channels, at indexes 101 to 120 (20 × 5 + 1
        ' to 20 × 5 + 20).
        FreqPresets(101).Ch = "G6, C1" : FreqPresets(101).Freq = 663.45
        FreqPresets(102).Ch = "G6, C2" : FreqPresets(102).Freq = 666.475
        FreqPresets(103).Ch = "G6, C3" : FreqPresets(103).Freq = 667.25
        FreqPresets(104).Ch = "G6, C4" : FreqPresets(104).Freq = 670.75
        ' 671.475 (G6, C5, index 105) repeats G1, C6 at index 6.
        FreqPresets(105).Ch = "G6, C5" : FreqPresets(105).Freq = 671.475
        FreqPresets(106).Ch = "G6, C6" : FreqPresets(106).Freq = 673.425
        FreqPresets(107).Ch = "G6, C7" : FreqPresets(107).Freq = 673.925
        FreqPresets(108).Ch = "G6, C8" : FreqPresets(108).Freq = 676.825
        FreqPresets(109).Ch = "G6, C9" : FreqPresets(109).Freq = 677.525
        FreqPresets(110).Ch = "G6, C10" : FreqPresets(110).Freq = 678.5
        FreqPresets(111).Ch = "G6, C11" : FreqPresets(111).Freq = 678.95
        FreqPresets(112).Ch = "G6, C12" : FreqPresets(112).Freq = 685.225
        FreqPresets(113).Ch = "G6, C13" : FreqPresets(113).Freq = 685.8
        FreqPresets(114).Ch = "G6, C14" : FreqPresets(114).Freq = 688.325
        FreqPresets(115).Ch = "G6, C15" : FreqPresets(115).Freq = 689.375
        FreqPresets(116).Ch = "G6, C16" : FreqPresets(116).Freq = 691.125
        FreqPresets(117).Ch = "G6, C17" : FreqPresets(117).Freq = 692.4
        FreqPresets(118).Ch = "G6, C18" : FreqPresets(118).Freq = 695.8
        FreqPresets(119).Ch = "G6, C19" : FreqPresets(119).Freq = 696.2
        ' Index 120 is 20 × 5 + 20, the final slot covered by the 20-channel formula. Everything
        ' after it follows the 19-channel layout.
        FreqPresets(120).Ch = "G6, C20" : FreqPresets(120).Freq = 697.425
        ' From group 7 on, each group has 19 channels rather than 20. Group starts therefore fall
        ' at indexes 121, 140, 159 and 178 rather than on every 20th slot.
        FreqPresets(121).Ch = "G7, C1" : FreqPresets(121).Freq = 663.475
        ' For groups 7 to 10 the index is 120 + 19 × (group − 7) + channel. Here G7, C2 gives 120
        ' + 0 + 2 = 122.
        FreqPresets(122).Ch = "G7, C2" : FreqPresets(122).Freq = 663.9
        FreqPresets(123).Ch = "G7, C3" : FreqPresets(123).Freq = 665.75
        FreqPresets(124).Ch = "G7, C4" : FreqPresets(124).Freq = 666.25
        FreqPresets(125).Ch = "G7, C5" : FreqPresets(125).Freq = 667.35
        FreqPresets(126).Ch = "G7, C6" : FreqPresets(126).Freq = 669.825
        FreqPresets(127).Ch = "G7, C7" : FreqPresets(127).Freq = 672.875
        FreqPresets(128).Ch = "G7, C8" : FreqPresets(128).Freq = 673.65
        FreqPresets(129).Ch = "G7, C9" : FreqPresets(129).Freq = 676.8
        FreqPresets(130).Ch = "G7, C10" : FreqPresets(130).Freq = 678.8
        FreqPresets(131).Ch = "G7, C11" : FreqPresets(131).Freq = 679.2
        FreqPresets(132).Ch = "G7, C12" : FreqPresets(132).Freq = 684.325
        FreqPresets(133).Ch = "G7, C13" : FreqPresets(133).Freq = 686.5
        FreqPresets(134).Ch = "G7, C14" : FreqPresets(134).Freq = 688.15
        FreqPresets(135).Ch = "G7, C15" : FreqPresets(135).Freq = 689.0
        FreqPresets(136).Ch = "G7, C16" : FreqPresets(136).Freq = 690.525
        FreqPresets(137).Ch = "G7, C17" : FreqPresets(137).Freq = 692.4
        FreqPresets(138).Ch = "G7, C18" : FreqPresets(138).Freq = 693.2
        ' Group 7 has no C20. Its last channel, C19, sits at 120 + 19 = 139, and G8, C1 follows
        ' directly at 140 with no gap.
        FreqPresets(139).Ch = "G7, C19" : FreqPresets(139).Freq = 695.25
        ' G8, C1 is 120 + 19 × 1 + 1 = 140, matching the index used.
        FreqPresets(140).Ch = "G8, C1" : FreqPresets(140).Freq = 662.525
        FreqPresets(141).Ch = "G8, C2" : FreqPresets(141).Freq = 664.5
        FreqPresets(142).Ch = "G8, C3" : FreqPresets(142).Freq = 668.25
        FreqPresets(143).Ch = "G8, C4" : FreqPresets(143).Freq = 669.95
        FreqPresets(144).Ch = "G8, C5" : FreqPresets(144).Freq = 670.375
        FreqPresets(145).Ch = "G8, C6" : FreqPresets(145).Freq = 672.925
        FreqPresets(146).Ch = "G8, C7" : FreqPresets(146).Freq = 678.475
        FreqPresets(147).Ch = "G8, C8" : FreqPresets(147).Freq = 679.15
        FreqPresets(148).Ch = "G8, C9" : FreqPresets(148).Freq = 680.375
        FreqPresets(149).Ch = "G8, C10" : FreqPresets(149).Freq = 680.9
        FreqPresets(150).Ch = "G8, C11" : FreqPresets(150).Freq = 681.9
        FreqPresets(151).Ch = "G8, C12" : FreqPresets(151).Freq = 684.275
        FreqPresets(152).Ch = "G8, C13" : FreqPresets(152).Freq = 684.975
        FreqPresets(153).Ch = "G8, C14" : FreqPresets(153).Freq = 686.125
        FreqPresets(154).Ch = "G8, C15" : FreqPresets(154).Freq = 692.2
        FreqPresets(155).Ch = "G8, C16" : FreqPresets(155).Freq = 692.8
        FreqPresets(156).Ch = "G8, C17" : FreqPresets(156).Freq = 694.125
        FreqPresets(157).Ch = "G8, C18" : FreqPresets(157).Freq = 695.125
        FreqPresets(158).Ch = "G8, C19" : FreqPresets(158).Freq = 696.7
        ' G9, C1 is 120 + 19 × 2 + 1 = 159, so group 9 covers indexes 159 to 177.
        FreqPresets(159).Ch = "G9, C1" : FreqPresets(159).Freq = 662.55
        FreqPresets(160).Ch = "G9, C2" : FreqPresets(160).Freq = 663.825
        ' 664.5 here (G9, C3, index 161) also appears as G8, C2 at index 141. Likewise 673.375 at
        ' G9, C7 repeats G2, C9.
        FreqPresets(161).Ch = "G9, C3" : FreqPresets(161).Freq = 664.5
        FreqPresets(162).Ch = "G9, C4" : FreqPresets(162).Freq = 665.575
        FreqPresets(163).Ch = "G9, C5" : FreqPresets(163).Freq = 668.175
        FreqPresets(164).Ch = "G9, C6" : FreqPresets(164).Freq = 669.175
        FreqPresets(165).Ch = "G9, C7" : FreqPresets(165).Freq = 673.375
        FreqPresets(166).Ch = "G9, C8" : FreqPresets(166).Freq = 675.375
        FreqPresets(167).Ch = "G9, C9" : FreqPresets(167).Freq = 676.475
        FreqPresets(168).Ch = "G9, C10" : FreqPresets(168).Freq = 678.825
        ' Worked check for the 19-channel rule: G9, C11 gives 120 + 19 × 2 + 11 = 169, the index
        ' written here.
        FreqPresets(169).Ch = "G9, C11" : FreqPresets(169).Freq = 681.85
        FreqPresets(170).Ch = "G9, C12" : FreqPresets(170).Freq = 683.525
        FreqPresets(171).Ch = "G9, C13" : FreqPresets(171).Freq = 685.45
        FreqPresets(172).Ch = "G9, C14" : FreqPresets(172).Freq = 686.675
        FreqPresets(173).Ch = "G9, C15" : FreqPresets(173).Freq = 688.725
        FreqPresets(174).Ch = "G9, C16" : FreqPresets(174).Freq = 691.2
        FreqPresets(175).Ch = "G9, C17" : FreqPresets(175).Freq = 692.475
        FreqPresets(176).Ch = "G9, C18" : FreqPresets(176).Freq = 692.9
        FreqPresets(177).Ch = "G9, C19" : FreqPresets(177).Freq = 696.55
        ' G10, C1 is 120 + 19 × 3 + 1 = 178, the start of the final group.
        FreqPresets(178).Ch = "G10, C1" : FreqPresets(178).Freq = 662.125
        FreqPresets(179).Ch = "G10, C2" : FreqPresets(179).Freq = 663.05
        FreqPresets(180).Ch = "G10, C3" : FreqPresets(180).Freq = 664.4
        FreqPresets(181).Ch = "G10, C4" : FreqPresets(181).Freq = 667.15
        FreqPresets(182).Ch = "G10, C5" : FreqPresets(182).Freq = 667.8
        FreqPresets(183).Ch = "G10, C6" : FreqPresets(183).Freq = 669.375
        FreqPresets(184).Ch = "G10, C7" : FreqPresets(184).Freq = 670.475
        FreqPresets(185).Ch = "G10, C8" : FreqPresets(185).Freq = 672.9
        FreqPresets(186).Ch = "G10, C9" : FreqPresets(186).Freq = 679.075
        FreqPresets(187).Ch = "G10, C10" : FreqPresets(187).Freq = 680.15
        FreqPresets(188).Ch = "G10, C11" : FreqPresets(188).Freq = 681.85
        FreqPresets(189).Ch = "G10, C12" : FreqPresets(189).Freq = 685.6
        FreqPresets(190).Ch = "G10, C13" : FreqPresets(190).Freq = 686.6
        FreqPresets(191).Ch = "G10, C14" : FreqPresets(191).Freq = 687.075
        FreqPresets(192).Ch = "G10, C15" : FreqPresets(192).Freq = 688.175
        FreqPresets(193).Ch = "G10, C16" : FreqPresets(193).Freq = 693.5
        FreqPresets(194).Ch = "G10, C17" : FreqPresets(194).Freq = 694.75
        FreqPresets(195).Ch = "G10, C18" : FreqPresets(195).Freq = 695.4
        ' The last entry works out to 120 + 19 × 3 + 19 = 196, the same upper bound given to ReDim
        ' at the top. Writing past 196 would raise an index-out-of-range error, because the array
        ' was sized exactly to this count.
        FreqPresets(196).Ch = "G10, C19" : FreqPresets(196).Freq = 696.85

        ' The range runs from 662.025 to 697.975, a width of 35.95. Every table entry lies inside
        ' it: the lowest is 662.125 (G10, C1) and the highest is 697.875 (G5, C20). A channel
        ' added outside these limits would fall outside the declared range.
        NewModel.LowerRangeLimit = 662.025
        ' Both limits sit exactly 0.1 outside the table's extremes: 662.125 − 0.1 = 662.025 below,
        ' and 697.875 + 0.1 = 697.975 above.
        NewModel.UpperRangeLimit = 697.975
        ' Make, Model and Range are plain strings. Range carries the preset's group label, while
        ' the numeric span lives in the two limit fields set above.
        NewModel.Make = "Shure"
        NewModel.Model = "ULX"
        NewModel.Range = "M1 Groups"
        ' This is a fixed literal rather than a freshly generated Guid, so the preset carries the
        ' same identity on every call and every run.
        NewModel.Guid = New Guid("{3FCA752F-3A2E-4587-A801-4FAA641BCFFD}")
        ' This is called only once FreqPresets holds all 196 entries and the limits, make, model,
        ' range and Guid are set. IsPrebuilt and Basic_Edition are assigned after it returns.
        NewModel.LoadPresets()
        ' These two flags are set after LoadPresets has returned, so anything LoadPresets reads
        ' from them sees the values NewModel had when it was constructed.
        NewModel.IsPrebuilt = True
        NewModel.Basic_Edition = True
        ' The model is appended to PresetModels only after every field, the table load and both
        ' flags are in place. This is the only step in the method that makes the model visible
        ' outside it.
        PresetModels.add(NewModel)
        ' This clears only the local reference. The model stays reachable through PresetModels.
        NewModel = Nothing
    End Sub

End Module
End Namespace
