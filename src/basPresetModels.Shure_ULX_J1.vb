Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Fills the shared FreqPresets table with ten groups of channels for this band, wraps it in a
    ''' prebuilt clsSystem and appends that to PresetModels. Groups 1 to 5 hold 21 or 20 channels
    ''' and groups 6 to 10 hold 18, which gives 191 entries in all.
    ''' </summary>
    Public Sub Shure_ULX_J1_Groups()
        ' ReDim without Preserve throws away whatever an earlier preset left in FreqPresets and
        ' creates indexes 0 to 191. Slot 0 is never filled here, so the entries run from 1 to 191.
        ' Adding or removing a channel means changing this bound and renumbering every later
        ' index.
        ReDim FreqPresets(191)
        ' The new clsSystem gets its limits, text, Guid and presets only after all 191 FreqPresets
        ' entries below have been written, so the table must be complete before any of those
        ' assignments.
        Dim Model As New clsSystem
        ' Indexes continue without a break from one group to the next (G2 starts at 22, G3 at 42,
        ' G6 at 102, G10 at 174). Only the Ch text, not the index, shows which group an entry
        ' belongs to. Within each group the frequencies rise with the channel number.
        FreqPresets(1).Ch = "G1, C1" : FreqPresets(1).Freq = 556.375F
        ' In G1 the index equals the channel number, so C5 sits at index 5. Neighbouring channels
        ' are spaced unevenly: C1 to C2 is 1.05 apart (557.425 − 556.375), while C12 to C13 jumps
        ' 5.55 (577.025 − 571.475).
        FreqPresets(2).Ch = "G1, C2" : FreqPresets(2).Freq = 557.425F
        FreqPresets(3).Ch = "G1, C3" : FreqPresets(3).Freq = 558.825F
        ' Decimal fractions such as .825 have no exact binary form. Each Freq therefore holds the
        ' nearest Single, and for values between 512 and 1024 the step between Singles is 2^-14,
        ' about 0.00006. Comparing Freq with the same value worked out in Double may not give
        ' equality.
        FreqPresets(4).Ch = "G1, C4" : FreqPresets(4).Freq = 559.95F
        FreqPresets(5).Ch = "G1, C5" : FreqPresets(5).Freq = 560.55F
        FreqPresets(6).Ch = "G1, C6" : FreqPresets(6).Freq = 562.025F
        FreqPresets(7).Ch = "G1, C7" : FreqPresets(7).Freq = 562.975F
        FreqPresets(8).Ch = "G1, C8" : FreqPresets(8).Freq = 566.25F
        FreqPresets(9).Ch = "G1, C9" : FreqPresets(9).Freq = 568.225F
        FreqPresets(10).Ch = "G1, C10" : FreqPresets(10).Freq = 569.225F
        FreqPresets(11).Ch = "G1, C11" : FreqPresets(11).Freq = 570.725F
        FreqPresets(12).Ch = "G1, C12" : FreqPresets(12).Freq = 571.475F
        ' Like G2 (565.6 to 578.075) and G4 (568.55 to 579.325), G1 leaves a wide gap between its
        ' lower and upper channels, here from 571.475 to 577.025.
        FreqPresets(13).Ch = "G1, C13" : FreqPresets(13).Freq = 577.025F
        FreqPresets(14).Ch = "G1, C14" : FreqPresets(14).Freq = 580.525F
        FreqPresets(15).Ch = "G1, C15" : FreqPresets(15).Freq = 581.75F
        FreqPresets(16).Ch = "G1, C16" : FreqPresets(16).Freq = 583.625F
        ' The integer literal 587 widens to Single exactly, so it stores the same value as 587.0F.
        FreqPresets(17).Ch = "G1, C17" : FreqPresets(17).Freq = 587
        FreqPresets(18).Ch = "G1, C18" : FreqPresets(18).Freq = 587.425F
        FreqPresets(19).Ch = "G1, C19" : FreqPresets(19).Freq = 588.85F
        FreqPresets(20).Ch = "G1, C20" : FreqPresets(20).Freq = 589.275F
        FreqPresets(21).Ch = "G1, C21" : FreqPresets(21).Freq = 589.95F

        ' Frequencies can repeat across groups. For example, 581.75 is both G1 C15 and G2 C14, and
        ' 555.4 is both G2 C2 and G4 C1. Each group is its own set, and values are distinct only
        ' within a group.
        FreqPresets(22).Ch = "G2, C1" : FreqPresets(22).Freq = 554.55F
        ' From G2 on, the channel number no longer matches the index. G2 channel n sits at index
        ' 21 + n, so C14 is at 35 and C20 at 41.
        FreqPresets(23).Ch = "G2, C2" : FreqPresets(23).Freq = 555.4F
        FreqPresets(24).Ch = "G2, C3" : FreqPresets(24).Freq = 555.875F
        FreqPresets(25).Ch = "G2, C4" : FreqPresets(25).Freq = 558.2F
        FreqPresets(26).Ch = "G2, C5" : FreqPresets(26).Freq = 558.725F
        FreqPresets(27).Ch = "G2, C6" : FreqPresets(27).Freq = 559.875F
        FreqPresets(28).Ch = "G2, C7" : FreqPresets(28).Freq = 562.525F
        FreqPresets(29).Ch = "G2, C8" : FreqPresets(29).Freq = 563.325F
        FreqPresets(30).Ch = "G2, C9" : FreqPresets(30).Freq = 564.725F
        FreqPresets(31).Ch = "G2, C10" : FreqPresets(31).Freq = 565.6F
        FreqPresets(32).Ch = "G2, C11" : FreqPresets(32).Freq = 578.075F
        FreqPresets(33).Ch = "G2, C12" : FreqPresets(33).Freq = 578.65F
        FreqPresets(34).Ch = "G2, C13" : FreqPresets(34).Freq = 580.775F
        FreqPresets(35).Ch = "G2, C14" : FreqPresets(35).Freq = 581.75F
        FreqPresets(36).Ch = "G2, C15" : FreqPresets(36).Freq = 582.35F
        FreqPresets(37).Ch = "G2, C16" : FreqPresets(37).Freq = 584.375F
        FreqPresets(38).Ch = "G2, C17" : FreqPresets(38).Freq = 587.5F
        FreqPresets(39).Ch = "G2, C18" : FreqPresets(39).Freq = 588.375F
        FreqPresets(40).Ch = "G2, C19" : FreqPresets(40).Freq = 588.8F
        FreqPresets(41).Ch = "G2, C20" : FreqPresets(41).Freq = 589.725F

        ' G3 starts at 42 (22 + 20) and ends at 61. Its last channel, 589.975, is the highest
        ' value in the whole table and the one UpperRangeLimit repeats.
        FreqPresets(42).Ch = "G3, C1" : FreqPresets(42).Freq = 556.325F
        FreqPresets(43).Ch = "G3, C2" : FreqPresets(43).Freq = 556.775F
        FreqPresets(44).Ch = "G3, C3" : FreqPresets(44).Freq = 558.05F
        FreqPresets(45).Ch = "G3, C4" : FreqPresets(45).Freq = 558.7F
        FreqPresets(46).Ch = "G3, C5" : FreqPresets(46).Freq = 562.4F
        FreqPresets(47).Ch = "G3, C6" : FreqPresets(47).Freq = 563.35F
        FreqPresets(48).Ch = "G3, C7" : FreqPresets(48).Freq = 563.775F
        FreqPresets(49).Ch = "G3, C8" : FreqPresets(49).Freq = 564.775F
        FreqPresets(50).Ch = "G3, C9" : FreqPresets(50).Freq = 567.525F
        FreqPresets(51).Ch = "G3, C10" : FreqPresets(51).Freq = 574.8F
        FreqPresets(52).Ch = "G3, C11" : FreqPresets(52).Freq = 579.775F
        FreqPresets(53).Ch = "G3, C12" : FreqPresets(53).Freq = 580.625F
        FreqPresets(54).Ch = "G3, C13" : FreqPresets(54).Freq = 581.1F
        FreqPresets(55).Ch = "G3, C14" : FreqPresets(55).Freq = 582.8F
        FreqPresets(56).Ch = "G3, C15" : FreqPresets(56).Freq = 583.6F
        FreqPresets(57).Ch = "G3, C16" : FreqPresets(57).Freq = 584.025F
        FreqPresets(58).Ch = "G3, C17" : FreqPresets(58).Freq = 587.85F
        FreqPresets(59).Ch = "G3, C18" : FreqPresets(59).Freq = 588.7F
        FreqPresets(60).Ch = "G3, C19" : FreqPresets(60).Freq = 589.125F
        FreqPresets(61).Ch = "G3, C20" : FreqPresets(61).Freq = 589.975F

        ' G4 channel n sits at index 61 + n. C3 (556.675) and C4 (557.075) are only 0.4 apart, as
        ' are C8 and C9 (564.925, 565.325), so spacing inside a group can be much tighter than in
        ' G1.
        FreqPresets(62).Ch = "G4, C1" : FreqPresets(62).Freq = 555.4F
        FreqPresets(63).Ch = "G4, C2" : FreqPresets(63).Freq = 555.85F
        FreqPresets(64).Ch = "G4, C3" : FreqPresets(64).Freq = 556.675F
        FreqPresets(65).Ch = "G4, C4" : FreqPresets(65).Freq = 557.075F
        FreqPresets(66).Ch = "G4, C5" : FreqPresets(66).Freq = 559.15F
        FreqPresets(67).Ch = "G4, C6" : FreqPresets(67).Freq = 559.775F
        FreqPresets(68).Ch = "G4, C7" : FreqPresets(68).Freq = 563.275F
        FreqPresets(69).Ch = "G4, C8" : FreqPresets(69).Freq = 564.925F
        FreqPresets(70).Ch = "G4, C9" : FreqPresets(70).Freq = 565.325F
        FreqPresets(71).Ch = "G4, C10" : FreqPresets(71).Freq = 566.15F
        FreqPresets(72).Ch = "G4, C11" : FreqPresets(72).Freq = 567.775F
        FreqPresets(73).Ch = "G4, C12" : FreqPresets(73).Freq = 568.55F
        FreqPresets(74).Ch = "G4, C13" : FreqPresets(74).Freq = 579.325F
        FreqPresets(75).Ch = "G4, C14" : FreqPresets(75).Freq = 580.8F
        FreqPresets(76).Ch = "G4, C15" : FreqPresets(76).Freq = 582.75F
        FreqPresets(77).Ch = "G4, C16" : FreqPresets(77).Freq = 584.3F
        FreqPresets(78).Ch = "G4, C17" : FreqPresets(78).Freq = 585.275F
        FreqPresets(79).Ch = "G4, C18" : FreqPresets(79).Freq = 587.225F
        FreqPresets(80).Ch = "G4, C19" : FreqPresets(80).Freq = 588.175F
        FreqPresets(81).Ch = "G4, C20" : FreqPresets(81).Freq = 588.625F

        ' G5 channel n sits at index 81 + n. Its first channel, 554.025 at index 82, is the lowest
        ' value in the table and the one LowerRangeLimit repeats.
        FreqPresets(82).Ch = "G5, C1" : FreqPresets(82).Freq = 554.025F
        FreqPresets(83).Ch = "G5, C2" : FreqPresets(83).Freq = 555.775F
        FreqPresets(84).Ch = "G5, C3" : FreqPresets(84).Freq = 556.4F
        FreqPresets(85).Ch = "G5, C4" : FreqPresets(85).Freq = 558.1F
        FreqPresets(86).Ch = "G5, C5" : FreqPresets(86).Freq = 558.525F
        FreqPresets(87).Ch = "G5, C6" : FreqPresets(87).Freq = 561.825F
        FreqPresets(88).Ch = "G5, C7" : FreqPresets(88).Freq = 566.3F
        FreqPresets(89).Ch = "G5, C8" : FreqPresets(89).Freq = 566.85F
        FreqPresets(90).Ch = "G5, C9" : FreqPresets(90).Freq = 568.525F
        FreqPresets(91).Ch = "G5, C10" : FreqPresets(91).Freq = 568.975F
        FreqPresets(92).Ch = "G5, C11" : FreqPresets(92).Freq = 572.825F
        FreqPresets(93).Ch = "G5, C12" : FreqPresets(93).Freq = 574.925F
        FreqPresets(94).Ch = "G5, C13" : FreqPresets(94).Freq = 578.175F
        FreqPresets(95).Ch = "G5, C14" : FreqPresets(95).Freq = 580.225F
        FreqPresets(96).Ch = "G5, C15" : FreqPresets(96).Freq = 581.9F
        FreqPresets(97).Ch = "G5, C16" : FreqPresets(97).Freq = 584.2F
        FreqPresets(98).Ch = "G5, C17" : FreqPresets(98).Freq = 584.75F
        FreqPresets(99).Ch = "G5, C18" : FreqPresets(99).Freq = 586.175F
        FreqPresets(100).Ch = "G5, C19" : FreqPresets(100).Freq = 586.85F
        ' This is the last 20-channel group: 21 + 4 × 20 gives 101 entries so far, so the
        ' 18-channel groups begin at 102.
        FreqPresets(101).Ch = "G5, C20" : FreqPresets(101).Freq = 588.6F

        ' From G6 on, each group has 18 channels instead of 20.
        FreqPresets(102).Ch = "G6, C1" : FreqPresets(102).Freq = 554.1F
        ' For G6 to G10, group k starts at index 102 + 18 × (k − 6). G8, for example, starts at
        ' 138, and G10 ends at 101 + 5 × 18 = 191.
        FreqPresets(103).Ch = "G6, C2" : FreqPresets(103).Freq = 554.625F
        FreqPresets(104).Ch = "G6, C3" : FreqPresets(104).Freq = 556.5F
        FreqPresets(105).Ch = "G6, C4" : FreqPresets(105).Freq = 557.475F
        FreqPresets(106).Ch = "G6, C5" : FreqPresets(106).Freq = 557.95F
        FreqPresets(107).Ch = "G6, C6" : FreqPresets(107).Freq = 562.475F
        FreqPresets(108).Ch = "G6, C7" : FreqPresets(108).Freq = 563.625F
        FreqPresets(109).Ch = "G6, C8" : FreqPresets(109).Freq = 564.1F
        FreqPresets(110).Ch = "G6, C9" : FreqPresets(110).Freq = 566.1F
        FreqPresets(111).Ch = "G6, C10" : FreqPresets(111).Freq = 566.55F
        FreqPresets(112).Ch = "G6, C11" : FreqPresets(112).Freq = 577.15F
        FreqPresets(113).Ch = "G6, C12" : FreqPresets(113).Freq = 579.975F
        FreqPresets(114).Ch = "G6, C13" : FreqPresets(114).Freq = 580.85F
        FreqPresets(115).Ch = "G6, C14" : FreqPresets(115).Freq = 581.35F
        FreqPresets(116).Ch = "G6, C15" : FreqPresets(116).Freq = 582.625F
        FreqPresets(117).Ch = "G6, C16" : FreqPresets(117).Freq = 583.525F
        FreqPresets(118).Ch = "G6, C17" : FreqPresets(118).Freq = 586.625F
        ' The G6 C1 value 554.1 appears again as G9 C1, and G6 C5 (557.95) matches G7 C3. A lookup
        ' by frequency alone can therefore hit more than one entry.
        FreqPresets(119).Ch = "G6, C18" : FreqPresets(119).Freq = 587.1F

        ' G7 channel n sits at index 119 + n. C5 to C6 (559.425 to 559.825) and C15 to C16 (583.05
        ' to 583.45) are each 0.4 apart.
        FreqPresets(120).Ch = "G7, C1" : FreqPresets(120).Freq = 555.25F
        FreqPresets(121).Ch = "G7, C2" : FreqPresets(121).Freq = 555.7F
        FreqPresets(122).Ch = "G7, C3" : FreqPresets(122).Freq = 557.95F
        FreqPresets(123).Ch = "G7, C4" : FreqPresets(123).Freq = 558.475F
        FreqPresets(124).Ch = "G7, C5" : FreqPresets(124).Freq = 559.425F
        FreqPresets(125).Ch = "G7, C6" : FreqPresets(125).Freq = 559.825F
        FreqPresets(126).Ch = "G7, C7" : FreqPresets(126).Freq = 564.95F
        FreqPresets(127).Ch = "G7, C8" : FreqPresets(127).Freq = 565.925F
        FreqPresets(128).Ch = "G7, C9" : FreqPresets(128).Freq = 566.525F
        FreqPresets(129).Ch = "G7, C10" : FreqPresets(129).Freq = 568.925F
        FreqPresets(130).Ch = "G7, C11" : FreqPresets(130).Freq = 575.575F
        FreqPresets(131).Ch = "G7, C12" : FreqPresets(131).Freq = 578.825F
        FreqPresets(132).Ch = "G7, C13" : FreqPresets(132).Freq = 580.55F
        FreqPresets(133).Ch = "G7, C14" : FreqPresets(133).Freq = 581.425F
        FreqPresets(134).Ch = "G7, C15" : FreqPresets(134).Freq = 583.05F
        FreqPresets(135).Ch = "G7, C16" : FreqPresets(135).Freq = 583.45F
        FreqPresets(136).Ch = "G7, C17" : FreqPresets(136).Freq = 586.8F
        FreqPresets(137).Ch = "G7, C18" : FreqPresets(137).Freq = 587.65F

        ' G8 channel n sits at index 137 + n. G8 C1 (554.05) equals G10 C1, and G8 C15 (582.75)
        ' equals G4 C15.
        FreqPresets(138).Ch = "G8, C1" : FreqPresets(138).Freq = 554.05F
        FreqPresets(139).Ch = "G8, C2" : FreqPresets(139).Freq = 554.9F
        FreqPresets(140).Ch = "G8, C3" : FreqPresets(140).Freq = 556.775F
        FreqPresets(141).Ch = "G8, C4" : FreqPresets(141).Freq = 557.675F
        FreqPresets(142).Ch = "G8, C5" : FreqPresets(142).Freq = 558.15F
        FreqPresets(143).Ch = "G8, C6" : FreqPresets(143).Freq = 561.8F
        FreqPresets(144).Ch = "G8, C7" : FreqPresets(144).Freq = 562.675F
        FreqPresets(145).Ch = "G8, C8" : FreqPresets(145).Freq = 564.325F
        FreqPresets(146).Ch = "G8, C9" : FreqPresets(146).Freq = 564.8F
        FreqPresets(147).Ch = "G8, C10" : FreqPresets(147).Freq = 566.425F
        FreqPresets(148).Ch = "G8, C11" : FreqPresets(148).Freq = 569.1F
        FreqPresets(149).Ch = "G8, C12" : FreqPresets(149).Freq = 577.55F
        FreqPresets(150).Ch = "G8, C13" : FreqPresets(150).Freq = 578.425F
        FreqPresets(151).Ch = "G8, C14" : FreqPresets(151).Freq = 582.275F
        FreqPresets(152).Ch = "G8, C15" : FreqPresets(152).Freq = 582.75F
        FreqPresets(153).Ch = "G8, C16" : FreqPresets(153).Freq = 584.925F
        FreqPresets(154).Ch = "G8, C17" : FreqPresets(154).Freq = 585.35F
        FreqPresets(155).Ch = "G8, C18" : FreqPresets(155).Freq = 586.55F

        ' G9 channel n sits at index 155 + n. G9 C15 (580.775) repeats G2 C13.
        FreqPresets(156).Ch = "G9, C1" : FreqPresets(156).Freq = 554.1F
        FreqPresets(157).Ch = "G9, C2" : FreqPresets(157).Freq = 556.625F
        FreqPresets(158).Ch = "G9, C3" : FreqPresets(158).Freq = 557.375F
        FreqPresets(159).Ch = "G9, C4" : FreqPresets(159).Freq = 559.725F
        FreqPresets(160).Ch = "G9, C5" : FreqPresets(160).Freq = 561.225F
        FreqPresets(161).Ch = "G9, C6" : FreqPresets(161).Freq = 561.7F
        FreqPresets(162).Ch = "G9, C7" : FreqPresets(162).Freq = 563.3F
        FreqPresets(163).Ch = "G9, C8" : FreqPresets(163).Freq = 564.3F
        FreqPresets(164).Ch = "G9, C9" : FreqPresets(164).Freq = 567.75F
        FreqPresets(165).Ch = "G9, C10" : FreqPresets(165).Freq = 572.95F
        FreqPresets(166).Ch = "G9, C11" : FreqPresets(166).Freq = 575.125F
        FreqPresets(167).Ch = "G9, C12" : FreqPresets(167).Freq = 577.7F
        FreqPresets(168).Ch = "G9, C13" : FreqPresets(168).Freq = 579.45F
        FreqPresets(169).Ch = "G9, C14" : FreqPresets(169).Freq = 579.875F
        FreqPresets(170).Ch = "G9, C15" : FreqPresets(170).Freq = 580.775F
        FreqPresets(171).Ch = "G9, C16" : FreqPresets(171).Freq = 583.4F
        FreqPresets(172).Ch = "G9, C17" : FreqPresets(172).Freq = 585.075F
        FreqPresets(173).Ch = "G9, C18" : FreqPresets(173).Freq = 585.5F

        ' G10 channel n sits at index 173 + n, so C18 lands at 191, the upper bound set by the
        ' ReDim. Adding a C19 here without raising that bound writes past the end of the array and
        ' throws IndexOutOfRangeException.
        FreqPresets(174).Ch = "G10, C1" : FreqPresets(174).Freq = 554.05F
        FreqPresets(175).Ch = "G10, C2" : FreqPresets(175).Freq = 554.45F
        FreqPresets(176).Ch = "G10, C3" : FreqPresets(176).Freq = 555.1F
        FreqPresets(177).Ch = "G10, C4" : FreqPresets(177).Freq = 557.725F
        FreqPresets(178).Ch = "G10, C5" : FreqPresets(178).Freq = 558.625F
        FreqPresets(179).Ch = "G10, C6" : FreqPresets(179).Freq = 559.875F
        FreqPresets(180).Ch = "G10, C7" : FreqPresets(180).Freq = 561.725F
        FreqPresets(181).Ch = "G10, C8" : FreqPresets(181).Freq = 564.4F
        FreqPresets(182).Ch = "G10, C9" : FreqPresets(182).Freq = 567.6F
        FreqPresets(183).Ch = "G10, C10" : FreqPresets(183).Freq = 568.075F
        FreqPresets(184).Ch = "G10, C11" : FreqPresets(184).Freq = 569.9F
        FreqPresets(185).Ch = "G10, C12" : FreqPresets(185).Freq = 570.55F
        FreqPresets(186).Ch = "G10, C13" : FreqPresets(186).Freq = 572.775F
        FreqPresets(187).Ch = "G10, C14" : FreqPresets(187).Freq = 578.725F
        FreqPresets(188).Ch = "G10, C15" : FreqPresets(188).Freq = 580.45F
        FreqPresets(189).Ch = "G10, C16" : FreqPresets(189).Freq = 582.925F
        FreqPresets(190).Ch = "G10, C17" : FreqPresets(190).Freq = 584.2F
        FreqPresets(191).Ch = "G10, C18" : FreqPresets(191).Freq = 585.05F

        ' The limits equal the extreme channels in the table: 554.025 is G5 C1 and 589.975 is G3
        ' C20. A channel added outside that span needs these limits widened. They use the same
        ' Single literals as those two entries, so those channels compare equal to the limits and
        ' do not differ by rounding.
        Model.LowerRangeLimit = 554.025F
        ' The span from lower to upper limit is 35.95 (589.975 − 554.025), and every entry above
        ' lies inside it, both ends included.
        Model.UpperRangeLimit = 589.975F
        ' The text properties are set before LoadPresets runs, so they are already in place if
        ' that method reads them.
        Model.Make = "Shure"
        Model.Model = "ULX"
        Model.Range = "J1 Groups"
        ' A literal Guid gives this model the same identity on every call, whereas Guid.NewGuid
        ' here would produce a new one on each run.
        Model.Guid = New Guid("{0FF1AC3E-5747-4090-BA3F-B2F92410B2C5}")
        ' Called only after every FreqPresets entry and both range limits above have been set.
        Model.LoadPresets()
        ' Both flags are set after LoadPresets and before the Add, so the instance handed to
        ' PresetModels carries them as True from the start.
        Model.IsPrebuilt = True
        Model.Basic_Edition = True
        ' Each call appends a fresh instance. Because the Guid above is fixed, two calls leave two
        ' entries in PresetModels with the same Guid.
        PresetModels.Add(Model)
        ' This clears only the local reference; the model stays reachable through PresetModels.
        Model = Nothing
    End Sub


End Module
End Namespace
