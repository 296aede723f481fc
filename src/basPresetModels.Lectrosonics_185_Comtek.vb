Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Registers the stock Lectro VHF model from a fixed table of 430 frequencies in MHz. They do
    ''' not follow a start and step, so each entry is set by hand.
    ''' </summary>
    Public Sub Lectro_185()
        ' ReDim without Preserve throws away whatever the previous preset sub left in the shared
        ' table, so this model gets only the values set below. Indices 1 to 430 are filled, and
        ' element 0 is never set here.
        ReDim basMain.FreqPresets(430)
        ' The model object is created first but gets nothing until the whole table is written.
        ' This sub sets only Freq on each table entry and never Ch, so every entry keeps the Ch
        ' value that ReDim gave it.
        Dim s As clsSystem = New clsSystem

        ' The first eight entries form four pairs 0.06 MHz apart, such as 169.445 and 169.505.
        ' Each pair starts 0.8 MHz above the one before: 169.445, 170.245, 171.045 and 171.845.
        basMain.FreqPresets(1).Freq = 169.445
        basMain.FreqPresets(2).Freq = 169.505
        basMain.FreqPresets(3).Freq = 170.245
        basMain.FreqPresets(4).Freq = 170.305
        basMain.FreqPresets(5).Freq = 171.045
        basMain.FreqPresets(6).Freq = 171.105
        basMain.FreqPresets(7).Freq = 171.845
        basMain.FreqPresets(8).Freq = 171.905
        ' From index 9 at 174 MHz onward, every value is a whole multiple of 0.025 MHz. For
        ' example, 174.175 is 6967 × 0.025. The first eight entries are the only ones off that
        ' grid.
        basMain.FreqPresets(9).Freq = 174
        basMain.FreqPresets(10).Freq = 174.025
        basMain.FreqPresets(11).Freq = 174.05
        basMain.FreqPresets(12).Freq = 174.075
        basMain.FreqPresets(13).Freq = 174.1
        basMain.FreqPresets(14).Freq = 174.125
        ' Each index is a literal, so adding an entry in the middle means renumbering every later
        ' line by hand. The ReDim bound must also rise, because nothing here counts the entries.
        basMain.FreqPresets(15).Freq = 174.175
        basMain.FreqPresets(16).Freq = 174.2
        basMain.FreqPresets(17).Freq = 174.35
        basMain.FreqPresets(18).Freq = 174.375
        basMain.FreqPresets(19).Freq = 174.4
        basMain.FreqPresets(20).Freq = 174.5
        basMain.FreqPresets(21).Freq = 174.6
        basMain.FreqPresets(22).Freq = 174.625
        basMain.FreqPresets(23).Freq = 174.65
        basMain.FreqPresets(24).Freq = 174.675
        basMain.FreqPresets(25).Freq = 174.8
        basMain.FreqPresets(26).Freq = 174.9
        basMain.FreqPresets(27).Freq = 175
        basMain.FreqPresets(28).Freq = 175.025
        basMain.FreqPresets(29).Freq = 175.075
        basMain.FreqPresets(30).Freq = 175.1
        basMain.FreqPresets(31).Freq = 175.2
        basMain.FreqPresets(32).Freq = 175.225
        basMain.FreqPresets(33).Freq = 175.25
        basMain.FreqPresets(34).Freq = 175.4
        basMain.FreqPresets(35).Freq = 175.575
        basMain.FreqPresets(36).Freq = 175.6
        basMain.FreqPresets(37).Freq = 175.675
        basMain.FreqPresets(38).Freq = 175.775
        basMain.FreqPresets(39).Freq = 175.8
        basMain.FreqPresets(40).Freq = 176
        basMain.FreqPresets(41).Freq = 176.125
        basMain.FreqPresets(42).Freq = 176.2
        basMain.FreqPresets(43).Freq = 176.4
        basMain.FreqPresets(44).Freq = 176.5
        basMain.FreqPresets(45).Freq = 176.575
        basMain.FreqPresets(46).Freq = 176.6
        basMain.FreqPresets(47).Freq = 176.675
        basMain.FreqPresets(48).Freq = 176.75
        basMain.FreqPresets(49).Freq = 176.8
        basMain.FreqPresets(50).Freq = 177
        basMain.FreqPresets(51).Freq = 177.1
        basMain.FreqPresets(52).Freq = 177.375
        basMain.FreqPresets(53).Freq = 177.4
        basMain.FreqPresets(54).Freq = 177.575
        basMain.FreqPresets(55).Freq = 177.6
        basMain.FreqPresets(56).Freq = 177.675
        basMain.FreqPresets(57).Freq = 177.75
        basMain.FreqPresets(58).Freq = 177.8
        basMain.FreqPresets(59).Freq = 178
        basMain.FreqPresets(60).Freq = 178.1
        basMain.FreqPresets(61).Freq = 178.15
        basMain.FreqPresets(62).Freq = 178.6
        basMain.FreqPresets(63).Freq = 178.8
        basMain.FreqPresets(64).Freq = 178.95
        basMain.FreqPresets(65).Freq = 179
        basMain.FreqPresets(66).Freq = 179.025
        basMain.FreqPresets(67).Freq = 179.075
        basMain.FreqPresets(68).Freq = 179.2
        basMain.FreqPresets(69).Freq = 179.4
        basMain.FreqPresets(70).Freq = 179.5
        basMain.FreqPresets(71).Freq = 179.65
        basMain.FreqPresets(72).Freq = 180
        basMain.FreqPresets(73).Freq = 180.05
        basMain.FreqPresets(74).Freq = 180.2
        basMain.FreqPresets(75).Freq = 180.4
        basMain.FreqPresets(76).Freq = 180.6
        basMain.FreqPresets(77).Freq = 180.8
        basMain.FreqPresets(78).Freq = 181
        basMain.FreqPresets(79).Freq = 181.025
        basMain.FreqPresets(80).Freq = 181.05
        basMain.FreqPresets(81).Freq = 181.075
        basMain.FreqPresets(82).Freq = 181.1
        basMain.FreqPresets(83).Freq = 181.2
        basMain.FreqPresets(84).Freq = 181.25
        basMain.FreqPresets(85).Freq = 181.3
        basMain.FreqPresets(86).Freq = 181.35
        basMain.FreqPresets(87).Freq = 181.4
        basMain.FreqPresets(88).Freq = 181.45
        basMain.FreqPresets(89).Freq = 181.475
        basMain.FreqPresets(90).Freq = 181.5
        basMain.FreqPresets(91).Freq = 181.6
        basMain.FreqPresets(92).Freq = 181.8
        basMain.FreqPresets(93).Freq = 182
        basMain.FreqPresets(94).Freq = 182.025
        basMain.FreqPresets(95).Freq = 182.075
        basMain.FreqPresets(96).Freq = 182.125
        basMain.FreqPresets(97).Freq = 182.2
        basMain.FreqPresets(98).Freq = 182.225
        basMain.FreqPresets(99).Freq = 182.3
        basMain.FreqPresets(100).Freq = 182.4
        basMain.FreqPresets(101).Freq = 182.475
        basMain.FreqPresets(102).Freq = 182.55
        basMain.FreqPresets(103).Freq = 182.6
        basMain.FreqPresets(104).Freq = 182.8
        basMain.FreqPresets(105).Freq = 183
        basMain.FreqPresets(106).Freq = 183.075
        basMain.FreqPresets(107).Freq = 183.125
        basMain.FreqPresets(108).Freq = 183.2
        basMain.FreqPresets(109).Freq = 183.4
        basMain.FreqPresets(110).Freq = 183.5
        basMain.FreqPresets(111).Freq = 183.6
        basMain.FreqPresets(112).Freq = 183.625
        basMain.FreqPresets(113).Freq = 183.675
        basMain.FreqPresets(114).Freq = 183.8
        basMain.FreqPresets(115).Freq = 183.875
        basMain.FreqPresets(116).Freq = 184
        basMain.FreqPresets(117).Freq = 184.025
        basMain.FreqPresets(118).Freq = 184.125
        basMain.FreqPresets(119).Freq = 184.175
        basMain.FreqPresets(120).Freq = 184.2
        basMain.FreqPresets(121).Freq = 184.3
        basMain.FreqPresets(122).Freq = 184.325
        basMain.FreqPresets(123).Freq = 184.4
        basMain.FreqPresets(124).Freq = 184.6
        basMain.FreqPresets(125).Freq = 184.8
        basMain.FreqPresets(126).Freq = 184.825
        basMain.FreqPresets(127).Freq = 184.925
        basMain.FreqPresets(128).Freq = 185
        basMain.FreqPresets(129).Freq = 185.025
        basMain.FreqPresets(130).Freq = 185.075
        basMain.FreqPresets(131).Freq = 185.125
        basMain.FreqPresets(132).Freq = 185.2
        basMain.FreqPresets(133).Freq = 185.3
        basMain.FreqPresets(134).Freq = 185.4
        basMain.FreqPresets(135).Freq = 185.575
        basMain.FreqPresets(136).Freq = 185.75
        basMain.FreqPresets(137).Freq = 185.775
        basMain.FreqPresets(138).Freq = 185.9
        basMain.FreqPresets(139).Freq = 185.925
        basMain.FreqPresets(140).Freq = 186.2
        basMain.FreqPresets(141).Freq = 186.4
        basMain.FreqPresets(142).Freq = 186.6
        basMain.FreqPresets(143).Freq = 186.65
        basMain.FreqPresets(144).Freq = 186.85
        basMain.FreqPresets(145).Freq = 187
        basMain.FreqPresets(146).Freq = 187.05
        basMain.FreqPresets(147).Freq = 187.2
        basMain.FreqPresets(148).Freq = 187.4
        basMain.FreqPresets(149).Freq = 187.575
        basMain.FreqPresets(150).Freq = 187.8
        basMain.FreqPresets(151).Freq = 187.85
        basMain.FreqPresets(152).Freq = 188
        basMain.FreqPresets(153).Freq = 188.1
        basMain.FreqPresets(154).Freq = 188.2
        basMain.FreqPresets(155).Freq = 188.25
        basMain.FreqPresets(156).Freq = 188.3
        basMain.FreqPresets(157).Freq = 188.475
        basMain.FreqPresets(158).Freq = 188.5
        basMain.FreqPresets(159).Freq = 188.55
        basMain.FreqPresets(160).Freq = 188.6
        basMain.FreqPresets(161).Freq = 188.625
        basMain.FreqPresets(162).Freq = 189
        basMain.FreqPresets(163).Freq = 189.1
        basMain.FreqPresets(164).Freq = 189.325
        basMain.FreqPresets(165).Freq = 189.4
        basMain.FreqPresets(166).Freq = 189.575
        basMain.FreqPresets(167).Freq = 189.6
        basMain.FreqPresets(168).Freq = 189.95
        basMain.FreqPresets(169).Freq = 189.975
        basMain.FreqPresets(170).Freq = 190
        basMain.FreqPresets(171).Freq = 190.1
        basMain.FreqPresets(172).Freq = 190.15
        basMain.FreqPresets(173).Freq = 190.2
        basMain.FreqPresets(174).Freq = 190.25
        basMain.FreqPresets(175).Freq = 190.3
        basMain.FreqPresets(176).Freq = 190.4
        basMain.FreqPresets(177).Freq = 190.5
        basMain.FreqPresets(178).Freq = 190.525
        basMain.FreqPresets(179).Freq = 190.6
        basMain.FreqPresets(180).Freq = 190.75
        basMain.FreqPresets(181).Freq = 191
        basMain.FreqPresets(182).Freq = 191.1
        basMain.FreqPresets(183).Freq = 191.125
        basMain.FreqPresets(184).Freq = 191.2
        basMain.FreqPresets(185).Freq = 191.225
        basMain.FreqPresets(186).Freq = 191.3
        basMain.FreqPresets(187).Freq = 191.325
        basMain.FreqPresets(188).Freq = 191.4
        basMain.FreqPresets(189).Freq = 191.5
        basMain.FreqPresets(190).Freq = 191.6
        basMain.FreqPresets(191).Freq = 191.8
        basMain.FreqPresets(192).Freq = 191.825
        basMain.FreqPresets(193).Freq = 191.9
        basMain.FreqPresets(194).Freq = 191.925
        basMain.FreqPresets(195).Freq = 192
        basMain.FreqPresets(196).Freq = 192.05
        basMain.FreqPresets(197).Freq = 192.15
        basMain.FreqPresets(198).Freq = 192.2
        basMain.FreqPresets(199).Freq = 192.25
        basMain.FreqPresets(200).Freq = 192.35
        basMain.FreqPresets(201).Freq = 192.4
        basMain.FreqPresets(202).Freq = 192.5
        basMain.FreqPresets(203).Freq = 192.6
        basMain.FreqPresets(204).Freq = 192.65
        basMain.FreqPresets(205).Freq = 192.8
        basMain.FreqPresets(206).Freq = 192.95
        basMain.FreqPresets(207).Freq = 193
        basMain.FreqPresets(208).Freq = 193.1
        basMain.FreqPresets(209).Freq = 193.125
        basMain.FreqPresets(210).Freq = 193.15
        basMain.FreqPresets(211).Freq = 193.3
        basMain.FreqPresets(212).Freq = 193.35
        basMain.FreqPresets(213).Freq = 193.4
        basMain.FreqPresets(214).Freq = 193.45
        basMain.FreqPresets(215).Freq = 193.525
        basMain.FreqPresets(216).Freq = 193.6
        basMain.FreqPresets(217).Freq = 193.725
        basMain.FreqPresets(218).Freq = 193.75
        basMain.FreqPresets(219).Freq = 193.8
        basMain.FreqPresets(220).Freq = 193.9
        basMain.FreqPresets(221).Freq = 193.95
        basMain.FreqPresets(222).Freq = 194
        basMain.FreqPresets(223).Freq = 194.075
        basMain.FreqPresets(224).Freq = 194.1
        basMain.FreqPresets(225).Freq = 194.375
        basMain.FreqPresets(226).Freq = 194.4
        basMain.FreqPresets(227).Freq = 194.45
        basMain.FreqPresets(228).Freq = 194.6
        basMain.FreqPresets(229).Freq = 194.7
        basMain.FreqPresets(230).Freq = 194.825
        basMain.FreqPresets(231).Freq = 195.025
        basMain.FreqPresets(232).Freq = 195.1
        basMain.FreqPresets(233).Freq = 195.125
        basMain.FreqPresets(234).Freq = 195.2
        basMain.FreqPresets(235).Freq = 195.25
        basMain.FreqPresets(236).Freq = 195.4
        basMain.FreqPresets(237).Freq = 195.45
        basMain.FreqPresets(238).Freq = 195.575
        basMain.FreqPresets(239).Freq = 195.6
        basMain.FreqPresets(240).Freq = 195.7
        basMain.FreqPresets(241).Freq = 195.75
        basMain.FreqPresets(242).Freq = 195.8
        basMain.FreqPresets(243).Freq = 195.9
        basMain.FreqPresets(244).Freq = 195.95
        basMain.FreqPresets(245).Freq = 196
        basMain.FreqPresets(246).Freq = 196.1
        basMain.FreqPresets(247).Freq = 196.125
        basMain.FreqPresets(248).Freq = 196.15
        basMain.FreqPresets(249).Freq = 196.2
        basMain.FreqPresets(250).Freq = 196.3
        basMain.FreqPresets(251).Freq = 196.35
        basMain.FreqPresets(252).Freq = 196.4
        basMain.FreqPresets(253).Freq = 198.45
        basMain.FreqPresets(254).Freq = 196.5
        basMain.FreqPresets(255).Freq = 196.525
        basMain.FreqPresets(256).Freq = 196.6
        basMain.FreqPresets(257).Freq = 196.7
        basMain.FreqPresets(258).Freq = 196.8
        basMain.FreqPresets(259).Freq = 196.9
        basMain.FreqPresets(260).Freq = 196.925
        basMain.FreqPresets(261).Freq = 197
        basMain.FreqPresets(262).Freq = 197.05
        basMain.FreqPresets(263).Freq = 197.1
        basMain.FreqPresets(264).Freq = 197.125
        basMain.FreqPresets(265).Freq = 197.15
        basMain.FreqPresets(266).Freq = 197.2
        basMain.FreqPresets(267).Freq = 197.3
        basMain.FreqPresets(268).Freq = 197.35
        basMain.FreqPresets(269).Freq = 197.375
        basMain.FreqPresets(270).Freq = 197.4
        basMain.FreqPresets(271).Freq = 197.5
        basMain.FreqPresets(272).Freq = 197.675
        basMain.FreqPresets(273).Freq = 197.7
        basMain.FreqPresets(274).Freq = 197.825
        basMain.FreqPresets(275).Freq = 197.9
        basMain.FreqPresets(276).Freq = 197.975
        basMain.FreqPresets(277).Freq = 198
        basMain.FreqPresets(278).Freq = 198.425
        basMain.FreqPresets(279).Freq = 198.675
        basMain.FreqPresets(280).Freq = 198.725
        basMain.FreqPresets(281).Freq = 199.3
        basMain.FreqPresets(282).Freq = 199.325
        basMain.FreqPresets(283).Freq = 199.4
        basMain.FreqPresets(284).Freq = 199.45
        basMain.FreqPresets(285).Freq = 199.6
        basMain.FreqPresets(286).Freq = 199.7
        basMain.FreqPresets(287).Freq = 199.725
        basMain.FreqPresets(288).Freq = 199.75
        basMain.FreqPresets(289).Freq = 200
        basMain.FreqPresets(290).Freq = 200.3
        basMain.FreqPresets(291).Freq = 200.425
        basMain.FreqPresets(292).Freq = 200.6
        basMain.FreqPresets(293).Freq = 200.8
        basMain.FreqPresets(294).Freq = 200.925
        basMain.FreqPresets(295).Freq = 201
        basMain.FreqPresets(296).Freq = 201.025
        basMain.FreqPresets(297).Freq = 201.125
        basMain.FreqPresets(298).Freq = 201.175
        basMain.FreqPresets(299).Freq = 201.4
        basMain.FreqPresets(300).Freq = 201.5
        basMain.FreqPresets(301).Freq = 201.8
        basMain.FreqPresets(302).Freq = 202.1
        basMain.FreqPresets(303).Freq = 202.2
        basMain.FreqPresets(304).Freq = 202.3
        basMain.FreqPresets(305).Freq = 202.35
        basMain.FreqPresets(306).Freq = 202.5
        basMain.FreqPresets(307).Freq = 202.55
        basMain.FreqPresets(308).Freq = 202.7
        basMain.FreqPresets(309).Freq = 203
        basMain.FreqPresets(310).Freq = 203.05
        basMain.FreqPresets(311).Freq = 203.175
        basMain.FreqPresets(312).Freq = 203.2
        basMain.FreqPresets(313).Freq = 203.25
        basMain.FreqPresets(314).Freq = 203.3
        basMain.FreqPresets(315).Freq = 203.4
        basMain.FreqPresets(316).Freq = 203.425
        basMain.FreqPresets(317).Freq = 203.65
        basMain.FreqPresets(318).Freq = 203.875
        basMain.FreqPresets(319).Freq = 204.125
        basMain.FreqPresets(320).Freq = 204.2
        basMain.FreqPresets(321).Freq = 204.5
        basMain.FreqPresets(322).Freq = 204.55
        basMain.FreqPresets(323).Freq = 204.6
        basMain.FreqPresets(324).Freq = 204.7
        basMain.FreqPresets(325).Freq = 204.725
        basMain.FreqPresets(326).Freq = 204.8
        basMain.FreqPresets(327).Freq = 204.95
        basMain.FreqPresets(328).Freq = 205
        basMain.FreqPresets(329).Freq = 205.1
        basMain.FreqPresets(330).Freq = 205.125
        basMain.FreqPresets(331).Freq = 205.2
        basMain.FreqPresets(332).Freq = 205.4
        basMain.FreqPresets(333).Freq = 205.5
        basMain.FreqPresets(334).Freq = 205.725
        basMain.FreqPresets(335).Freq = 206.025
        basMain.FreqPresets(336).Freq = 206.1
        basMain.FreqPresets(337).Freq = 206.2
        basMain.FreqPresets(338).Freq = 206.25
        basMain.FreqPresets(339).Freq = 206.4
        basMain.FreqPresets(340).Freq = 206.525
        basMain.FreqPresets(341).Freq = 206.675
        basMain.FreqPresets(342).Freq = 206.7
        basMain.FreqPresets(343).Freq = 206.775
        basMain.FreqPresets(344).Freq = 206.8
        basMain.FreqPresets(345).Freq = 206.9
        basMain.FreqPresets(346).Freq = 206.925
        basMain.FreqPresets(347).Freq = 207
        basMain.FreqPresets(348).Freq = 207.2
        basMain.FreqPresets(349).Freq = 207.35
        basMain.FreqPresets(350).Freq = 207.6
        basMain.FreqPresets(351).Freq = 207.625
        basMain.FreqPresets(352).Freq = 207.725
        basMain.FreqPresets(353).Freq = 207.75
        basMain.FreqPresets(354).Freq = 207.775
        basMain.FreqPresets(355).Freq = 207.8
        basMain.FreqPresets(356).Freq = 208.075
        basMain.FreqPresets(357).Freq = 208.2
        basMain.FreqPresets(358).Freq = 208.3
        basMain.FreqPresets(359).Freq = 208.325
        basMain.FreqPresets(360).Freq = 208.35
        basMain.FreqPresets(361).Freq = 208.375
        basMain.FreqPresets(362).Freq = 208.4
        basMain.FreqPresets(363).Freq = 208.475
        basMain.FreqPresets(364).Freq = 208.6
        basMain.FreqPresets(365).Freq = 208.725
        basMain.FreqPresets(366).Freq = 208.75
        basMain.FreqPresets(367).Freq = 208.8
        basMain.FreqPresets(368).Freq = 208.875
        basMain.FreqPresets(369).Freq = 208.9
        basMain.FreqPresets(370).Freq = 208.925
        basMain.FreqPresets(371).Freq = 208.95
        basMain.FreqPresets(372).Freq = 209
        basMain.FreqPresets(373).Freq = 209.2
        basMain.FreqPresets(374).Freq = 209.25
        basMain.FreqPresets(375).Freq = 209.3
        basMain.FreqPresets(376).Freq = 209.625
        basMain.FreqPresets(377).Freq = 209.675
        basMain.FreqPresets(378).Freq = 209.775
        basMain.FreqPresets(379).Freq = 209.925
        basMain.FreqPresets(380).Freq = 210.25
        basMain.FreqPresets(381).Freq = 210.4
        basMain.FreqPresets(382).Freq = 210.5
        basMain.FreqPresets(383).Freq = 210.8
        basMain.FreqPresets(384).Freq = 210.95
        basMain.FreqPresets(385).Freq = 211
        basMain.FreqPresets(386).Freq = 211.075
        basMain.FreqPresets(387).Freq = 211.3
        basMain.FreqPresets(388).Freq = 211.4
        basMain.FreqPresets(389).Freq = 211.5
        basMain.FreqPresets(390).Freq = 211.725
        basMain.FreqPresets(391).Freq = 211.8
        basMain.FreqPresets(392).Freq = 211.85
        basMain.FreqPresets(393).Freq = 212
        basMain.FreqPresets(394).Freq = 212.15
        basMain.FreqPresets(395).Freq = 212.35
        basMain.FreqPresets(396).Freq = 212.45
        basMain.FreqPresets(397).Freq = 212.5
        basMain.FreqPresets(398).Freq = 212.75
        basMain.FreqPresets(399).Freq = 212.775
        basMain.FreqPresets(400).Freq = 213
        basMain.FreqPresets(401).Freq = 213.025
        basMain.FreqPresets(402).Freq = 213.075
        basMain.FreqPresets(403).Freq = 213.25
        basMain.FreqPresets(404).Freq = 213.325
        basMain.FreqPresets(405).Freq = 213.35
        basMain.FreqPresets(406).Freq = 213.4
        basMain.FreqPresets(407).Freq = 213.45
        basMain.FreqPresets(408).Freq = 213.675
        basMain.FreqPresets(409).Freq = 213.725
        basMain.FreqPresets(410).Freq = 213.75
        basMain.FreqPresets(411).Freq = 213.825
        basMain.FreqPresets(412).Freq = 213.95
        basMain.FreqPresets(413).Freq = 214.075
        basMain.FreqPresets(414).Freq = 214.1
        basMain.FreqPresets(415).Freq = 214.125
        basMain.FreqPresets(416).Freq = 214.325
        basMain.FreqPresets(417).Freq = 214.375
        basMain.FreqPresets(418).Freq = 214.525
        basMain.FreqPresets(419).Freq = 214.75
        basMain.FreqPresets(420).Freq = 214.775
        basMain.FreqPresets(421).Freq = 215.15
        basMain.FreqPresets(422).Freq = 215.25
        basMain.FreqPresets(423).Freq = 215.35
        basMain.FreqPresets(424).Freq = 215.5
        basMain.FreqPresets(425).Freq = 215.55
        basMain.FreqPresets(426).Freq = 215
        basMain.FreqPresets(427).Freq = 215.7
        basMain.FreqPresets(428).Freq = 215.925
        basMain.FreqPresets(429).Freq = 215.95
        ' The ReDim bound has to match this last index. An entry added past 430 without raising
        ' the bound throws IndexOutOfRangeException.
        basMain.FreqPresets(430).Freq = 216

        ' The limits are the first and last table values, 169.445 and 216 MHz. Entries outside
        ' them would fall outside the model's stated range.
        s.LowerRangeLimit = 169.445
        ' Both limits are typed literals and are not read back from the table. Editing the first
        ' or last entry leaves the limits unchanged unless these lines are edited too.
        s.UpperRangeLimit = 216
        ' This sub assigns no FreqStep and no Basic_Edition, so both keep whatever a new clsSystem
        ' starts with. The BST-25 sub sets FreqStep but also leaves Basic_Edition alone.
        s.Make = "Lectro"
        s.Model = "VHF"
        s.Range = "Stock"
        ' Because the GUID is a literal, this model has the same identifier on every run. Each
        ' built-in model below has its own.
        Dim g As Guid = New Guid("{62F61D3C-18C2-4cf9-BC4D-82A58168FF0D}")
        ' Every sub in this module uses the same order: the Guid is assigned first, then
        ' LoadPresets is called, then IsPrebuilt is set.
        s.Guid = g
        ' This runs only after the shared table is filled for this model. The next preset sub's
        ' ReDim replaces that table, so each model is loaded before the next one starts.
        s.LoadPresets()
        ' IsPrebuilt becomes True only after LoadPresets returns. LoadPresets therefore runs while
        ' IsPrebuilt still holds the initial value of a new clsSystem.
        s.IsPrebuilt = True
        ' The object goes into the shared PresetModels collection, and each sub calls add exactly
        ' once. Running the same sub twice calls add twice, with two objects that carry the same
        ' literal GUID.
        basMain.PresetModels.add(s)
        ' Setting the local variable to Nothing clears only this reference. The object already
        ' passed to add is not affected.
        s = Nothing
    End Sub
    ''' <summary>
    ''' Builds two groups, 5 and 6. Each has 59 channels 0.1 MHz apart, plus one "A" channel stored
    ''' at the end of its group.
    ''' </summary>
    Public Sub Comtek_BST25() ' VHF comtek BST-25 5/6
        ' A bound of 120 gives indices 0 to 120. The two loops and the two "A" lines fill 59 + 1 +
        ' 59 + 1 = 120 of them, so index 0 is the only one left unset.
        ReDim basMain.FreqPresets(120)
        ' The model object is created beside the table but gets its limits, labels and GUID only
        ' after both groups are written.
        Dim c As clsSystem = New clsSystem
        ' Group 5 fills indices 1 to 59. Channel "5/1" is 76.2 MHz and "5/59" is 76.2 + 58 × 0.1 =
        ' 82.0 MHz.
        For t = 1 To 59
            ' Each label joins the group number and the channel number as text. Index 12, for
            ' example, holds "5/12" at 76.2 + 11 × 0.1 = 77.3 MHz.
            basMain.FreqPresets(t).Ch = "5/" & t
            ' Frequencies built with Double arithmetic like 76.2 + (t - 1) * 0.1 need not be exact
            ' decimals. An equality test against a typed value such as 76.5 may miss by a tiny
            ' amount.
            basMain.FreqPresets(t).Freq = 76.2 + (t - 1) * 0.1
        Next
        ' "5/5A" at 81.75 MHz falls between 5/56 (81.7) and 5/57 (81.8). Its index comes after
        ' 5/59, so index order is not frequency order within the group.
        basMain.FreqPresets(60).Ch = "5/5A" : basMain.FreqPresets(60).Freq = 81.75
        ' Group 6 fills indices 61 to 119, from "6/1" at 82.2 MHz to "6/59" at 82.2 + 5.8 = 88.0
        ' MHz. Group 5 ends at 82.0 MHz, so the groups do not overlap.
        For t = 1 To 59
            ' Adding 60 places group 6 after group 5 and its "A" slot. With t = 1 the entry lands
            ' at index 61, and with t = 59 at index 119, which leaves 120 for "6/6A".
            basMain.FreqPresets(t + 60).Ch = "6/" & t
            ' Group 6 uses the same 0.1 MHz spacing as group 5 but starts 0.2 MHz above group 5's
            ' last channel. For example, 6/30 is 82.2 + 29 × 0.1 = 85.1 MHz.
            basMain.FreqPresets(t + 60).Freq = 82.2 + (t - 1) * 0.1
        Next
        ' "6/6A" at 87.75 MHz falls between 6/56 (87.7) and 6/57 (87.8), but it is stored last at
        ' index 120.
        basMain.FreqPresets(120).Ch = "6/6A" : basMain.FreqPresets(120).Freq = 87.75

        ' These limits are literals, not values computed from the loops. Changing a loop's start
        ' value or count leaves them as they are.
        c.LowerRangeLimit = 76.2
        ' The limits match channel 5/1 at 76.2 MHz and channel 6/59 at 88.0 MHz.
        c.UpperRangeLimit = 88
        c.Make = "Comtek"
        c.Model = "BST-25"
        ' Range holds "5/6", the same two group numbers that begin the channel labels written
        ' above.
        c.Range = "5/6"
        c.FreqStep = 0.125
        Dim g As Guid = New Guid("{DF283728-35B8-4eac-BA96-B21F31800B2E}")
        c.Guid = g
        c.LoadPresets()
        c.IsPrebuilt = True
        basMain.PresetModels.add(c)
        c = Nothing
    End Sub
    ''' <summary>
    ''' Narrow BST-216 presets are 40 channels every 0.025 MHz from 216.0125 to 216.9875 MHz,
    ''' numbered 1 to 40.
    ''' </summary>
    Public Sub Comtek_BST216_Narrow()
        ' t indexes the table and b is the model object set up below. c, d and i hold the start,
        ' end and step of the channel run.
        Dim t As Integer
        Dim b As clsSystem
        ' These are Single, so near 216 MHz each frequency is held only to about 0.00002 MHz.
        Dim c, d, i As Single

        ' c is both the frequency of channel 1 and the lower limit. That ties them together, so
        ' changing the start moves both.
        c = 216.0125
        ' d is computed, not typed, so it moves with c: a start of 216.0125 gives 216.9875. The
        ' addition is done in Single, so d is the Single value nearest that sum.
        d = c + 0.975
        ' i drives both the channel count and the loop spacing. FreqStep further down is set from
        ' its own literal 0.025, so editing i does not change FreqStep.
        i = 0.025
        ' The count comes from the range: 0.975 / 0.025 + 1 = 40. CInt rounds to the nearest
        ' integer, so a Single result just under 40 still gives 40. Truncating would drop the top
        ' channel.
        ReDim basMain.FreqPresets(CInt((d - c) / i + 1))
        b = New clsSystem
        ' The first table entry is c + 0 × i, which is exactly c. The lower limit and channel 1
        ' therefore hold the same Single value.
        b.LowerRangeLimit = c
        ' d, not the last loop value, becomes the upper limit. The two come from different Single
        ' expressions, c + 0.975 and c + 39 × 0.025.
        b.UpperRangeLimit = d
        ' With UBound at 40, the last frequency is 216.0125 + 39 × 0.025 = 216.9875, which equals
        ' the upper limit d.
        For t = 1 To UBound(basMain.FreqPresets)
            ' Ch gets the plain channel number, 1 to 40, and not a group/channel label like the
            ' ones in the BST-25 sub.
            basMain.FreqPresets(t).Ch = t
            ' Using t - 1 puts channel 1 exactly at c. Channel 20, for example, is 216.0125 + 19 ×
            ' 0.025 = 216.4875 MHz. The sum is evaluated in Single, so the stored frequency
            ' carries Single rounding.
            basMain.FreqPresets(t).Freq = c + (t - 1) * i
        Next
        ' Only the BST-216 presets set bandwidth and intermodulation spacing. The Lectro and
        ' BST-25 models keep whatever a new clsSystem starts with.
        b.Bandwidth = 0.075
        ' The bandwidth of 0.075 equals three steps of 0.025. IM3tx3 is 0.029 in both BST-216
        ' subs, while Bandwidth, IM3 and IM5 differ between the narrow and wide presets.
        b.IM3 = 0.039
        b.IM3tx3 = 0.029
        b.IM5 = 0.029

        b.Make = "Comtek"
        b.Model = "BST-216"
        b.Range = "Narrow"
        ' FreqStep is set from a separate literal equal to i. The two values only stay in step if
        ' both lines are edited together.
        b.FreqStep = 0.025
        Dim g As Guid = New Guid("{c40b5555-bce3-4788-91be-8d7faf47b280}")
        b.Guid = g
        b.LoadPresets()
        b.IsPrebuilt = True
        ' Basic_Edition is assigned only in the two BST-216 subs. It is set after LoadPresets and
        ' IsPrebuilt, so LoadPresets runs while Basic_Edition still has its initial value.
        b.Basic_Edition = False
        basMain.PresetModels.add(b)
        b = Nothing
    End Sub
    ''' <summary>
    ''' Wide BST-216 presets are 20 channels every 0.05 MHz from 216.025 to 216.975 MHz.
    ''' </summary>
    Public Sub Comtek_BST216_Wide()
        ' u indexes the table and y is the model object. j, k and L below hold the start, end and
        ' step, all declared as Single like the narrow sub's c, d and i.
        Dim u As Integer
        Dim y As clsSystem
        Dim j As Single
        Dim k As Single
        Dim L As Single

        ' Unlike the narrow sub, both ends here are typed literals. Moving the start does not move
        ' the end, so the count changes unless k is edited too.
        j = 216.025
        k = 216.975
        ' L is used for the count and the loop. FreqStep later gets its own literal 0.05, so the
        ' two must be kept equal by hand.
        L = 0.05
        ' (216.975 - 216.025) / 0.05 + 1 = 20. As in the narrow preset, CInt rounding absorbs the
        ' Single error in the quotient.
        ReDim basMain.FreqPresets(CInt((k - j) / L + 1))
        y = New clsSystem
        y.LowerRangeLimit = j
        ' k is a typed literal, while the last loop value is j + 19 × L computed in Single.
        ' Channel 1, j + 0 × L, equals the lower limit exactly.
        y.UpperRangeLimit = k
        ' The last frequency is 216.025 + 19 × 0.05 = 216.975, which equals the upper limit k.
        For u = 1 To UBound(basMain.FreqPresets)
            ' Wide channels are numbered 41 to 60, after the narrow preset's 1 to 40, so numbers
            ' from the two modes never clash.
            basMain.FreqPresets(u).Ch = u + 40
            ' Each wide channel sits midway between two adjacent narrow channels. Channel 41 at
            ' 216.025 lies 0.0125 MHz from narrow channels 1 (216.0125) and 2 (216.0375). With u =
            ' 10 the result is channel 50 at 216.025 + 9 × 0.05 = 216.475 MHz.
            basMain.FreqPresets(u).Freq = j + (u - 1) * L
        Next
        ' Bandwidth 0.099 is just under two 0.05 steps. IM3 and IM5 take different values from the
        ' narrow preset, and IM3tx3 stays at 0.029.
        y.Bandwidth = 0.099
        y.IM3 = 0.049
        y.IM3tx3 = 0.029
        y.IM5 = 0.039

        y.Make = "Comtek"
        y.Model = "BST-216"
        y.Range = "Wide"
        y.FreqStep = 0.05
        ' The narrow and wide modes share Make and Model. They differ in Range, step, spacing
        ' values and this GUID.
        Dim g As Guid = New Guid("{0253c63b-35cd-4103-8d49-a5dad4a68bf2}")
        y.Guid = g
        ' As in the other subs, LoadPresets is called only after all 20 entries are written.
        ' IsPrebuilt and Basic_Edition are assigned after it returns.
        y.LoadPresets()
        y.IsPrebuilt = True
        y.Basic_Edition = False
        basMain.PresetModels.add(y)
        y = Nothing
    End Sub
End Module
End Namespace
