' Builds prebuilt wireless-system models and adds each one to the shared PresetModels collection,
' one sub per frequency range. Each sub resizes the module-level FreqPresets array, which discards
' whatever an earlier sub left in it, and fills entries from index 1 upward with a channel label
' and a frequency. Each sub then creates a clsSystem, sets its make, model, range name, limits and
' fixed Guid, and calls LoadPresets only after the table is complete. The G3 table is a
' hand-written list, while the J1 and M1 tables are generated on an even 0.025 grid.
Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Loads the G3 group table, in which each label names a group and a channel within it. The
    ''' table is ordered by frequency, not by group, so one group's channels are interleaved with
    ''' all the others.
    ''' </summary>
    Public Sub Shure_ULX_G3_Groups()

        ' Without Preserve, ReDim gives indices 0 to 218 and resets them all, so this sub starts
        ' from an empty table. Index 0 is never assigned and stays at its default. Entries 1 to
        ' 218 are all written below.
        ReDim FreqPresets(218)

        ' The object is created here but receives no settings until the whole table has been
        ' written.
        Dim o As New clsSystem
        ' Frequencies rise (or hold level) from each entry to the next. The first entry, 470.15,
        ' is the value later used as LowerRangeLimit.
        FreqPresets(1).Ch = "G4, C1" : FreqPresets(1).Freq = 470.15
        FreqPresets(2).Ch = "G7, C1" : FreqPresets(2).Freq = 470.175
        FreqPresets(3).Ch = "G1, C1" : FreqPresets(3).Freq = 470.275
        FreqPresets(4).Ch = "G9, C1" : FreqPresets(4).Freq = 470.325
        FreqPresets(5).Ch = "G6, C1" : FreqPresets(5).Freq = 470.375
        FreqPresets(6).Ch = "G8, C1" : FreqPresets(6).Freq = 470.45
        FreqPresets(7).Ch = "G5, C1" : FreqPresets(7).Freq = 470.475
        FreqPresets(8).Ch = "G10, C1" : FreqPresets(8).Freq = 470.6
        FreqPresets(9).Ch = "G1, C2" : FreqPresets(9).Freq = 470.725
        FreqPresets(10).Ch = "G9, C2" : FreqPresets(10).Freq = 470.8
        FreqPresets(11).Ch = "G8, C2" : FreqPresets(11).Freq = 470.925
        FreqPresets(12).Ch = "G4, C2" : FreqPresets(12).Freq = 471.025
        FreqPresets(13).Ch = "G10, C2" : FreqPresets(13).Freq = 471.075
        FreqPresets(14).Ch = "G7, C2" : FreqPresets(14).Freq = 471.425
        FreqPresets(15).Ch = "G1, C3" : FreqPresets(15).Freq = 471.45
        FreqPresets(16).Ch = "G9, C3" : FreqPresets(16).Freq = 471.6
        FreqPresets(17).Ch = "G8, C3" : FreqPresets(17).Freq = 471.725
        FreqPresets(18).Ch = "G5, C2" : FreqPresets(18).Freq = 471.8
        ' The same frequency can appear under two different labels in separate entries. Here G7,
        ' C4 and G9, C4 both map to 473.725, so the table does not keep frequencies unique.
        FreqPresets(19).Ch = "G10, C3" : FreqPresets(19).Freq = 471.875
        FreqPresets(20).Ch = "G1, C4" : FreqPresets(20).Freq = 471.925
        FreqPresets(21).Ch = "G6, C2" : FreqPresets(21).Freq = 472.2
        FreqPresets(22).Ch = "G4, C3" : FreqPresets(22).Freq = 472.375
        FreqPresets(23).Ch = "G7, C3" : FreqPresets(23).Freq = 472.4
        FreqPresets(24).Ch = "G6, C3" : FreqPresets(24).Freq = 472.85
        FreqPresets(25).Ch = "G4, C4" : FreqPresets(25).Freq = 473.05
        FreqPresets(26).Ch = "G5, C3" : FreqPresets(26).Freq = 473.4
        FreqPresets(27).Ch = "G7, C4" : FreqPresets(27).Freq = 473.725
        FreqPresets(28).Ch = "G9, C4" : FreqPresets(28).Freq = 473.725
        FreqPresets(29).Ch = "G6, C4" : FreqPresets(29).Freq = 473.775
        FreqPresets(30).Ch = "G8, C4" : FreqPresets(30).Freq = 473.85
        FreqPresets(31).Ch = "G1, C5" : FreqPresets(31).Freq = 473.9
        FreqPresets(32).Ch = "G10, C4" : FreqPresets(32).Freq = 474.0
        FreqPresets(33).Ch = "G4, C5" : FreqPresets(33).Freq = 474.15
        FreqPresets(34).Ch = "G5, C4" : FreqPresets(34).Freq = 474.225
        FreqPresets(35).Ch = "G7, C5" : FreqPresets(35).Freq = 474.225
        FreqPresets(36).Ch = "G6, C5" : FreqPresets(36).Freq = 474.325
        FreqPresets(37).Ch = "G1, C6" : FreqPresets(37).Freq = 474.375
        FreqPresets(38).Ch = "G1, C7" : FreqPresets(38).Freq = 475.15
        FreqPresets(39).Ch = "G9, C5" : FreqPresets(39).Freq = 475.225
        FreqPresets(40).Ch = "G8, C5" : FreqPresets(40).Freq = 475.35
        FreqPresets(41).Ch = "G10, C5" : FreqPresets(41).Freq = 475.5
        FreqPresets(42).Ch = "G1, C8" : FreqPresets(42).Freq = 475.65
        FreqPresets(43).Ch = "G4, C6" : FreqPresets(43).Freq = 475.7
        FreqPresets(44).Ch = "G5, C5" : FreqPresets(44).Freq = 475.725
        FreqPresets(45).Ch = "G2, C1" : FreqPresets(45).Freq = 476.275
        FreqPresets(46).Ch = "G9, C6" : FreqPresets(46).Freq = 476.275
        FreqPresets(47).Ch = "G8, C6" : FreqPresets(47).Freq = 476.4
        FreqPresets(48).Ch = "G10, C6" : FreqPresets(48).Freq = 476.55
        FreqPresets(49).Ch = "G4, C7" : FreqPresets(49).Freq = 476.625
        FreqPresets(50).Ch = "G2, C2" : FreqPresets(50).Freq = 476.725
        FreqPresets(51).Ch = "G6, C6" : FreqPresets(51).Freq = 476.8
        FreqPresets(52).Ch = "G2, C3" : FreqPresets(52).Freq = 477.45
        FreqPresets(53).Ch = "G7, C6" : FreqPresets(53).Freq = 477.8
        FreqPresets(54).Ch = "G6, C7" : FreqPresets(54).Freq = 477.875
        FreqPresets(55).Ch = "G2, C4" : FreqPresets(55).Freq = 477.925
        FreqPresets(56).Ch = "G6, C8" : FreqPresets(56).Freq = 478.6
        FreqPresets(57).Ch = "G5, C6" : FreqPresets(57).Freq = 478.675
        FreqPresets(58).Ch = "G4, C8" : FreqPresets(58).Freq = 478.7
        FreqPresets(59).Ch = "G9, C7" : FreqPresets(59).Freq = 479.125
        ' Two group/channel pairs are joined into a single Ch string here rather than stored as
        ' two entries. Code that splits labels on the comma will therefore see more than two parts
        ' in this one entry.
        FreqPresets(60).Ch = "G7, C7 & G8, C7" : FreqPresets(60).Freq = 479.25
        FreqPresets(61).Ch = "G5, C7" : FreqPresets(61).Freq = 479.35
        FreqPresets(62).Ch = "G10, C7" : FreqPresets(62).Freq = 479.4
        FreqPresets(63).Ch = "G4, C9" : FreqPresets(63).Freq = 479.5
        FreqPresets(64).Ch = "G2, C5" : FreqPresets(64).Freq = 479.9
        FreqPresets(65).Ch = "G4, C10" : FreqPresets(65).Freq = 479.975
        FreqPresets(66).Ch = "G7, C8" : FreqPresets(66).Freq = 480.0
        FreqPresets(67).Ch = "G6, C9" : FreqPresets(67).Freq = 480.05
        FreqPresets(68).Ch = "G2, C6" : FreqPresets(68).Freq = 480.375
        FreqPresets(69).Ch = "G5, C8" : FreqPresets(69).Freq = 480.55
        FreqPresets(70).Ch = "G6, C10" : FreqPresets(70).Freq = 481.0
        FreqPresets(71).Ch = "G2, C7" : FreqPresets(71).Freq = 481.15
        FreqPresets(72).Ch = "G9, C8" : FreqPresets(72).Freq = 481.4
        FreqPresets(73).Ch = "G4, C11" : FreqPresets(73).Freq = 481.475
        FreqPresets(74).Ch = "G8, C8" : FreqPresets(74).Freq = 481.525
        FreqPresets(75).Ch = "G2, C8" : FreqPresets(75).Freq = 481.65
        FreqPresets(76).Ch = "G10, C8" : FreqPresets(76).Freq = 481.675
        FreqPresets(77).Ch = "G5, C9" : FreqPresets(77).Freq = 482.025
        FreqPresets(78).Ch = "G3, C1" : FreqPresets(78).Freq = 482.275
        FreqPresets(79).Ch = "G6, C11" : FreqPresets(79).Freq = 482.6
        FreqPresets(80).Ch = "G5, C10" : FreqPresets(80).Freq = 482.65
        FreqPresets(81).Ch = "G3, C2" : FreqPresets(81).Freq = 482.725
        FreqPresets(82).Ch = "G7, C9" : FreqPresets(82).Freq = 482.775
        FreqPresets(83).Ch = "G9, C9" : FreqPresets(83).Freq = 483.25
        FreqPresets(84).Ch = "G8, C9" : FreqPresets(84).Freq = 483.375
        FreqPresets(85).Ch = "G3, C3" : FreqPresets(85).Freq = 483.45
        FreqPresets(86).Ch = "G10, C9" : FreqPresets(86).Freq = 483.525
        FreqPresets(87).Ch = "G7, C10" : FreqPresets(87).Freq = 483.8
        FreqPresets(88).Ch = "G3, C4" : FreqPresets(88).Freq = 483.925
        FreqPresets(89).Ch = "G9, C10" : FreqPresets(89).Freq = 484.025
        FreqPresets(90).Ch = "G8, C10" : FreqPresets(90).Freq = 484.15
        FreqPresets(91).Ch = "G5, C11" : FreqPresets(91).Freq = 484.25
        FreqPresets(92).Ch = "G10, C10" : FreqPresets(92).Freq = 484.3
        FreqPresets(93).Ch = "G9, C11" : FreqPresets(93).Freq = 484.325
        FreqPresets(94).Ch = "G5, C12" : FreqPresets(94).Freq = 485.0
        FreqPresets(95).Ch = "G4, C12" : FreqPresets(95).Freq = 485.3
        FreqPresets(96).Ch = "G8, C11" : FreqPresets(96).Freq = 485.45
        FreqPresets(97).Ch = "G10, C11" : FreqPresets(97).Freq = 485.6
        FreqPresets(98).Ch = "G3, C5" : FreqPresets(98).Freq = 485.9
        FreqPresets(99).Ch = "G9, C12" : FreqPresets(99).Freq = 485.975
        FreqPresets(100).Ch = "G8, C12" : FreqPresets(100).Freq = 486.1
        FreqPresets(101).Ch = "G5, C13" : FreqPresets(101).Freq = 486.175
        FreqPresets(102).Ch = "G10, C12" : FreqPresets(102).Freq = 486.25
        FreqPresets(103).Ch = "G3, C6" : FreqPresets(103).Freq = 486.375
        FreqPresets(104).Ch = "G7, C11" : FreqPresets(104).Freq = 486.65
        FreqPresets(105).Ch = "G9, C13" : FreqPresets(105).Freq = 486.875
        FreqPresets(106).Ch = "G8, C13" : FreqPresets(106).Freq = 487.0
        FreqPresets(107).Ch = "G10, C13" : FreqPresets(107).Freq = 487.15
        FreqPresets(108).Ch = "G3, C7" : FreqPresets(108).Freq = 487.15
        FreqPresets(109).Ch = "G3, C8" : FreqPresets(109).Freq = 487.65
        FreqPresets(110).Ch = "G1, C9" : FreqPresets(110).Freq = 488.275
        FreqPresets(111).Ch = "G1, C10" : FreqPresets(111).Freq = 488.725
        FreqPresets(112).Ch = "G7, C12" : FreqPresets(112).Freq = 489.125
        FreqPresets(113).Ch = "G1, C11" : FreqPresets(113).Freq = 489.45
        FreqPresets(114).Ch = "G9, C14" : FreqPresets(114).Freq = 489.475
        FreqPresets(115).Ch = "G8, C14" : FreqPresets(115).Freq = 489.6
        FreqPresets(116).Ch = "G10, C14" : FreqPresets(116).Freq = 489.75
        FreqPresets(117).Ch = "G1, C12" : FreqPresets(117).Freq = 489.925
        FreqPresets(118).Ch = "G9, C15" : FreqPresets(118).Freq = 489.975
        FreqPresets(119).Ch = "G8, C15" : FreqPresets(119).Freq = 490.1
        FreqPresets(120).Ch = "G10, C15" : FreqPresets(120).Freq = 490.25
        FreqPresets(121).Ch = "G7, C13" : FreqPresets(121).Freq = 490.3
        FreqPresets(122).Ch = "G6, C12" : FreqPresets(122).Freq = 490.525
        FreqPresets(123).Ch = "G9, C16" : FreqPresets(123).Freq = 490.775
        FreqPresets(124).Ch = "G7, C14" : FreqPresets(124).Freq = 490.875
        FreqPresets(125).Ch = "G8, C16" : FreqPresets(125).Freq = 490.9
        FreqPresets(126).Ch = "G10, C16" : FreqPresets(126).Freq = 491.05
        FreqPresets(127).Ch = "G4, C13" : FreqPresets(127).Freq = 491.45
        FreqPresets(128).Ch = "G1, C13" : FreqPresets(128).Freq = 491.9
        FreqPresets(129).Ch = "G4, C14" : FreqPresets(129).Freq = 492.35
        FreqPresets(130).Ch = "G1, C14" : FreqPresets(130).Freq = 492.375
        FreqPresets(131).Ch = "G5, C14" : FreqPresets(131).Freq = 492.5
        FreqPresets(132).Ch = "G6, C13" : FreqPresets(132).Freq = 492.675
        FreqPresets(133).Ch = "G7, C15" : FreqPresets(133).Freq = 492.85
        FreqPresets(134).Ch = "G1, C15" : FreqPresets(134).Freq = 493.15
        FreqPresets(135).Ch = "G9, C17" : FreqPresets(135).Freq = 493.35
        FreqPresets(136).Ch = "G6, C14" : FreqPresets(136).Freq = 493.4
        FreqPresets(137).Ch = "G8, C17" : FreqPresets(137).Freq = 493.475
        FreqPresets(138).Ch = "G7, C16" : FreqPresets(138).Freq = 493.6
        FreqPresets(139).Ch = "G10, C17" : FreqPresets(139).Freq = 493.625
        FreqPresets(140).Ch = "G4, C15" : FreqPresets(140).Freq = 493.65
        FreqPresets(141).Ch = "G1, C16" : FreqPresets(141).Freq = 493.65
        FreqPresets(142).Ch = "G2, C9" : FreqPresets(142).Freq = 494.275
        FreqPresets(143).Ch = "G6, C15" : FreqPresets(143).Freq = 494.5
        FreqPresets(144).Ch = "G4, C16" : FreqPresets(144).Freq = 494.6
        FreqPresets(145).Ch = "G2, C10" : FreqPresets(145).Freq = 494.725
        FreqPresets(146).Ch = "G9, C18" : FreqPresets(146).Freq = 495.175
        FreqPresets(147).Ch = "G6, C16" : FreqPresets(147).Freq = 495.275
        FreqPresets(148).Ch = "G8, C18" : FreqPresets(148).Freq = 495.3
        FreqPresets(149).Ch = "G2, C11" : FreqPresets(149).Freq = 495.45
        FreqPresets(150).Ch = "G10, C18" : FreqPresets(150).Freq = 495.45
        FreqPresets(151).Ch = "G5, C15" : FreqPresets(151).Freq = 495.525
        FreqPresets(152).Ch = "G2, C12" : FreqPresets(152).Freq = 495.925
        FreqPresets(153).Ch = "G7, C17" : FreqPresets(153).Freq = 495.95
        FreqPresets(154).Ch = "G5, C16" : FreqPresets(154).Freq = 496.025
        FreqPresets(155).Ch = "G4, C17" : FreqPresets(155).Freq = 496.1
        FreqPresets(156).Ch = "G6, C17" : FreqPresets(156).Freq = 496.9
        FreqPresets(157).Ch = "G7, C18" : FreqPresets(157).Freq = 497.125
        FreqPresets(158).Ch = "G5, C17" : FreqPresets(158).Freq = 497.15
        FreqPresets(159).Ch = "G4, C18" : FreqPresets(159).Freq = 497.2
        FreqPresets(160).Ch = "G6, C18" : FreqPresets(160).Freq = 497.375
        FreqPresets(161).Ch = "G5, C18" : FreqPresets(161).Freq = 497.775
        FreqPresets(162).Ch = "G2, C13" : FreqPresets(162).Freq = 497.9
        FreqPresets(163).Ch = "G9, C19" : FreqPresets(163).Freq = 497.95
        FreqPresets(164).Ch = "G8, C19" : FreqPresets(164).Freq = 498.075
        FreqPresets(165).Ch = "G10, C19" : FreqPresets(165).Freq = 498.225
        FreqPresets(166).Ch = "G2, C14" : FreqPresets(166).Freq = 498.375
        FreqPresets(167).Ch = "G9, C20" : FreqPresets(167).Freq = 498.825
        FreqPresets(168).Ch = "G6, C19" : FreqPresets(168).Freq = 498.9
        FreqPresets(169).Ch = "G8, C20" : FreqPresets(169).Freq = 498.95
        FreqPresets(170).Ch = "G4, C19" : FreqPresets(170).Freq = 499.075
        FreqPresets(171).Ch = "G10, C20" : FreqPresets(171).Freq = 499.1
        FreqPresets(172).Ch = "G2, C15" : FreqPresets(172).Freq = 499.15
        FreqPresets(173).Ch = "G5, C19" : FreqPresets(173).Freq = 499.225
        FreqPresets(174).Ch = "G9, C21" : FreqPresets(174).Freq = 499.3
        FreqPresets(175).Ch = "G7, C19" : FreqPresets(175).Freq = 499.35
        FreqPresets(176).Ch = "G8, C21" : FreqPresets(176).Freq = 499.425
        FreqPresets(177).Ch = "G10, C21" : FreqPresets(177).Freq = 499.575
        FreqPresets(178).Ch = "G2, C16" : FreqPresets(178).Freq = 499.65
        FreqPresets(179).Ch = "G7, C20" : FreqPresets(179).Freq = 500.1
        FreqPresets(180).Ch = "G3, C9" : FreqPresets(180).Freq = 500.275
        FreqPresets(181).Ch = "G6, C20" : FreqPresets(181).Freq = 500.675
        FreqPresets(182).Ch = "G3, C10" : FreqPresets(182).Freq = 500.725
        FreqPresets(183).Ch = "G4, C20" : FreqPresets(183).Freq = 501.2
        FreqPresets(184).Ch = "G3, C11" : FreqPresets(184).Freq = 501.45
        FreqPresets(185).Ch = "G6, C21" : FreqPresets(185).Freq = 501.575
        FreqPresets(186).Ch = "G4, C21" : FreqPresets(186).Freq = 501.725
        FreqPresets(187).Ch = "G3, C12" : FreqPresets(187).Freq = 501.925
        FreqPresets(188).Ch = "G9, C22" : FreqPresets(188).Freq = 501.925
        FreqPresets(189).Ch = "G8, C22" : FreqPresets(189).Freq = 502.05
        FreqPresets(190).Ch = "G5, C20" : FreqPresets(190).Freq = 502.125
        FreqPresets(191).Ch = "G10, C22" : FreqPresets(191).Freq = 502.2
        FreqPresets(192).Ch = "G7, C21" : FreqPresets(192).Freq = 502.225
        FreqPresets(193).Ch = "G4, C22" : FreqPresets(193).Freq = 502.575
        FreqPresets(194).Ch = "G5, C21" : FreqPresets(194).Freq = 502.65
        FreqPresets(195).Ch = "G9, C23" : FreqPresets(195).Freq = 503.2
        FreqPresets(196).Ch = "G8, C23" : FreqPresets(196).Freq = 503.325
        FreqPresets(197).Ch = "G10, C23" : FreqPresets(197).Freq = 503.475
        FreqPresets(198).Ch = "G5, C22" : FreqPresets(198).Freq = 503.6
        FreqPresets(199).Ch = "G6, C22" : FreqPresets(199).Freq = 503.675
        FreqPresets(200).Ch = "G7, C22" : FreqPresets(200).Freq = 503.725
        FreqPresets(201).Ch = "G3, C13" : FreqPresets(201).Freq = 503.9
        FreqPresets(202).Ch = "G9, C24" : FreqPresets(202).Freq = 503.975
        FreqPresets(203).Ch = "G8, C24" : FreqPresets(203).Freq = 504.1
        FreqPresets(204).Ch = "G5, C23" : FreqPresets(204).Freq = 504.225
        FreqPresets(205).Ch = "G10, C24" : FreqPresets(205).Freq = 504.25
        FreqPresets(206).Ch = "G3, C14" : FreqPresets(206).Freq = 504.375
        FreqPresets(207).Ch = "G6, C23" : FreqPresets(207).Freq = 504.725
        FreqPresets(208).Ch = "G7, C23" : FreqPresets(208).Freq = 504.875
        FreqPresets(209).Ch = "G4, C23" : FreqPresets(209).Freq = 504.975
        FreqPresets(210).Ch = "G3, C15" : FreqPresets(210).Freq = 505.15
        FreqPresets(211).Ch = "G5, C24" : FreqPresets(211).Freq = 505.325
        FreqPresets(212).Ch = "G4, C24" : FreqPresets(212).Freq = 505.475
        FreqPresets(213).Ch = "G7, C24" : FreqPresets(213).Freq = 505.475
        FreqPresets(214).Ch = "G6, C24" : FreqPresets(214).Freq = 505.55
        FreqPresets(215).Ch = "G9, C25" : FreqPresets(215).Freq = 505.6
        FreqPresets(216).Ch = "G3, C16" : FreqPresets(216).Freq = 505.65
        FreqPresets(217).Ch = "G8, C25" : FreqPresets(217).Freq = 505.725
        ' The last entry, 505.875, is the value used as UpperRangeLimit. If entries are added
        ' beyond either end, the limits below must be changed to match by hand.
        FreqPresets(218).Ch = "G10, C25" : FreqPresets(218).Freq = 505.875

        ' These literals repeat the first and last table frequencies and are not computed from the
        ' table.
        o.LowerRangeLimit = 470.15
        o.UpperRangeLimit = 505.875
        o.Make = "Shure"
        o.Model = "ULX"
        ' The range text is the name this model is shown under.
        o.Range = "G3 Groups"
        ' A literal Guid gives this model the same identifier every time the sub runs, so anything
        ' keyed on it keeps matching between runs.
        o.Guid = New Guid("{4D38EC7B-D701-4d2d-B658-6A42DC87FCF3}")
        ' FreqStep is not set in this sub, unlike the J1 and M1 subs, so it keeps whatever default
        ' clsSystem gives it.
        o.LoadPresets()
        o.IsPrebuilt = True
        ' Only this sub sets Basic_Edition. The generated J1 and M1 models leave it at its
        ' default.
        o.Basic_Edition = True
        ' The model is added only after every property has been set and LoadPresets has run.
        PresetModels.add(o)
        ' This clears only the local reference. The object stays reachable through PresetModels.
        o = Nothing

    End Sub
    ''' <summary>
    ''' Generates a full J1 table of 1439 channels on a fixed 0.025 spacing instead of listing them
    ''' by hand. Labels E000 to E999 come first, and F000 to F438 follow on the same grid.
    ''' </summary>
    Public Sub Shure_ULX_J1_All()

        ' Indices 0 to 1439 are created. Index 0 is left unassigned, and 1 to 1439 are written by
        ' the two loops.
        ReDim FreqPresets(1439)

        Dim i As Integer
        Dim o As New clsSystem

        ' The limits must be set before the loops, because each frequency is computed from
        ' o.LowerRangeLimit. Setting them afterwards would base every entry on the default value
        ' instead.
        o.LowerRangeLimit = 554.025
        o.UpperRangeLimit = 589.975

        ' For i = 1 the label is E000 and the frequency is 554.025. For i = 1000 the label is E999
        ' and the frequency is 554.025 + 999 × 0.025 = 579.0.
        For i = 1 To 1000
            FreqPresets(i).Ch = "E" & Format(i - 1, "000")
            ' 25 / 1000 is floating-point division giving 0.025. Because 0.025 has no exact binary
            ' form, the stored values can differ from the decimal ones by a tiny rounding amount,
            ' so equality tests against them should allow for that.
            FreqPresets(i).Freq = o.LowerRangeLimit + ((i - 1) * (25 / 1000))
        Next

        ' When a For loop ends normally, its counter is one past the end, so i is 1001 and k
        ' starts at 1000. The first F entry therefore lands right after E999 with no gap and
        ' nothing overwritten.
        Dim k As Integer = i - 1
        ' 439 iterations, j from 0 to 438, fill indices 1001 to 1439, which exactly matches the
        ' upper bound given to ReDim.
        For j As Integer = 0 To 438
            k += 1
            FreqPresets(k).Ch = "F" & Format(j, "000")
            ' The frequency uses k rather than j, so the F block continues the E grid. F000 at k =
            ' 1001 is 554.025 + 1000 × 0.025 = 579.025. F438 at k = 1439 is 554.025 + 1438 × 0.025
            ' = 589.975, which equals UpperRangeLimit.
            FreqPresets(k).Freq = o.LowerRangeLimit + ((k - 1) * (25 / 1000))
        Next

        o.Make = "Shure"
        o.Model = "ULX"
        o.Range = "J1 All"
        ' This step matches the 25 / 1000 increment used by both loops. Changing one without the
        ' other would make FreqStep disagree with the table.
        o.FreqStep = 0.025

        ' A literal Guid that differs from the other subs' values, so each model can be told
        ' apart.
        o.Guid = New Guid("{9565A107-005C-44c6-BD7F-7956CF6D53D4}")
        ' The call comes after both loops, so the complete 1439-entry table is in place first.
        o.LoadPresets()
        o.IsPrebuilt = True
        PresetModels.add(o)
        o = Nothing

    End Sub
    ''' <summary>
    ''' Same generation as the J1 sub, but based at 662.025. Only the limits, range name and Guid
    ''' differ.
    ''' </summary>
    Public Sub Shure_ULX_M1_All()

        ReDim FreqPresets(1439)

        Dim i As Integer
        Dim o As New clsSystem

        ' The span, 697.975 − 662.025 = 35.95, equals 1438 steps of 0.025. This keeps the last
        ' generated entry exactly at the upper limit, as in the J1 sub.
        o.LowerRangeLimit = 662.025
        o.UpperRangeLimit = 697.975

        ' E000 is 662.025, and E999 is 662.025 + 999 × 0.025 = 687.0.
        For i = 1 To 1000
            FreqPresets(i).Ch = "E" & Format(i - 1, "000")
            FreqPresets(i).Freq = o.LowerRangeLimit + ((i - 1) * (25 / 1000))
        Next

        ' As in the J1 sub, i is 1001 after the loop, so the F block starts at index 1001.
        Dim k As Integer = i - 1
        For j As Integer = 0 To 438
            k += 1
            FreqPresets(k).Ch = "F" & Format(j, "000")
            ' F000 at k = 1001 is 687.025, and F438 at k = 1439 is 697.975.
            FreqPresets(k).Freq = o.LowerRangeLimit + ((k - 1) * (25 / 1000))
        Next

        o.Make = "Shure"
        o.Model = "ULX"
        o.Range = "M1 All"
        o.FreqStep = 0.025

        ' A literal Guid, distinct from the J1 and G3 values.
        o.Guid = New Guid("{7C4F7EC9-33C4-4f6a-9589-35BE0F190230}")
        ' LoadPresets runs only once both loops have filled the shared array. Another sub calling
        ' ReDim afterwards does not change this model once it has been added.
        o.LoadPresets()
        o.IsPrebuilt = True
        ' This model is added after LoadPresets and IsPrebuilt, in the same order as the other two
        ' subs.
        PresetModels.add(o)
        o = Nothing

    End Sub

End Module
End Namespace
