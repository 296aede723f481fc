' Builds one prebuilt equipment model and registers it. Synth_5 fills the FreqPresets array with
' 68 channel labels and their frequencies, sets the model's range limits, spacing values, naming
' fields and fixed Guid, then calls LoadPresets and adds the finished model to PresetModels. The
' order matters: the array is filled before LoadPresets runs, and the model is added to the
' collection only once it is fully set up.
Namespace DRALAVIA
Partial Module basPresetModels
    Sub Synth_5()
        ' ReDim without Preserve discards whatever an earlier routine left in FreqPresets. Bound
        ' 68 gives indexes 0 to 68, and the code below leaves index 0 at its default values and
        ' fills only 1 to 68.
        ReDim FreqPresets(68)
        ' This one instance is configured and handed to PresetModels, so each call of Synth_5 adds
        ' another entry.
        Dim mdl As New clsSystem
        Dim n As Guid
        
        ' Entries run in ascending frequency, not in label order. Every value is a multiple of
        ' 0.125, so the Single literals are stored exactly; for example, 794.125 is 794 + 1/8.
        FreqPresets(1).Ch = "G8, C6"
        FreqPresets(1).Freq = 794.125F
        
        FreqPresets(2).Ch = "G8, C5"
        FreqPresets(2).Freq = 794.5F
        
        FreqPresets(3).Ch = "G7, C6"
        FreqPresets(3).Freq = 794.625F
        
        FreqPresets(4).Ch = "G6, C6"
        FreqPresets(4).Freq = 794.75F
        
        FreqPresets(5).Ch = "G7, C5"
        FreqPresets(5).Freq = 794.875F
        
        FreqPresets(6).Ch = "G6, C5"
        ' Whole values such as 795 are written without the F suffix, and the Integer literal
        ' widens to the field's type with no loss.
        FreqPresets(6).Freq = 795
        
        FreqPresets(7).Ch = "G8, C4"
        ' The step from 795 to 795.75 skips 795.125 through 795.625, so neighbouring entries are
        ' not always 0.125 apart.
        FreqPresets(7).Freq = 795.75F
        
        FreqPresets(8).Ch = "G7, C4"
        FreqPresets(8).Freq = 795.875F
        
        FreqPresets(9).Ch = "G6, C4"
        FreqPresets(9).Freq = 796
        
        FreqPresets(10).Ch = "G5, C6"
        FreqPresets(10).Freq = 796.125F
        
        FreqPresets(11).Ch = "G4, C6"
        FreqPresets(11).Freq = 796.25F
        
        FreqPresets(12).Ch = "G5, C5"
        FreqPresets(12).Freq = 796.5F
        
        FreqPresets(13).Ch = "G4, C5"
        FreqPresets(13).Freq = 796.625F
        
        FreqPresets(14).Ch = "G3, C6"
        FreqPresets(14).Freq = 796.875F
        
        FreqPresets(15).Ch = "G2, C6"
        FreqPresets(15).Freq = 797
        
        FreqPresets(16).Ch = "G3, C5"
        FreqPresets(16).Freq = 797.125F
        
        FreqPresets(17).Ch = "G2, C5"
        FreqPresets(17).Freq = 797.25F
        
        ' A label's digits do not follow frequency order: G9 entries appear here and again near
        ' the top of the table.
        FreqPresets(18).Ch = "G9, C8"
        FreqPresets(18).Freq = 797.375F
        
        FreqPresets(19).Ch = "G8, C3"
        FreqPresets(19).Freq = 797.5F
        
        FreqPresets(20).Ch = "G1, C6"
        FreqPresets(20).Freq = 797.625F
        
        FreqPresets(21).Ch = "G0, C6"
        FreqPresets(21).Freq = 797.75F
        
        FreqPresets(22).Ch = "G1, C5"
        FreqPresets(22).Freq = 797.875F
        
        FreqPresets(23).Ch = "G0, C5"
        FreqPresets(23).Freq = 798
        
        FreqPresets(24).Ch = "G7, C3"
        FreqPresets(24).Freq = 798.25F
        
        FreqPresets(25).Ch = "G6, C3"
        FreqPresets(25).Freq = 798.375F
        
        FreqPresets(26).Ch = "G3, C4"
        FreqPresets(26).Freq = 798.625F
        
        FreqPresets(27).Ch = "G2, C4"
        FreqPresets(27).Freq = 798.75F
        
        FreqPresets(28).Ch = "G5, C4"
        FreqPresets(28).Freq = 799
        
        FreqPresets(29).Ch = "G4, C4"
        FreqPresets(29).Freq = 799.125F
        
        FreqPresets(30).Ch = "G1, C4"
        FreqPresets(30).Freq = 799.375F
        
        FreqPresets(31).Ch = "G0, C4"
        FreqPresets(31).Freq = 799.5F
        
        FreqPresets(32).Ch = "G3, C3"
        FreqPresets(32).Freq = 799.625F
        
        FreqPresets(33).Ch = "G2, C3"
        FreqPresets(33).Freq = 799.75F
        
        FreqPresets(34).Ch = "G8, C2"
        FreqPresets(34).Freq = 799.875F
        
        FreqPresets(35).Ch = "G7, C2"
        FreqPresets(35).Freq = 800
        
        FreqPresets(36).Ch = "G6, C2"
        FreqPresets(36).Freq = 800.125F
        
        FreqPresets(37).Ch = "G1, C3"
        FreqPresets(37).Freq = 800.375F
        
        FreqPresets(38).Ch = "G0, C3"
        FreqPresets(38).Freq = 800.5F
        
        FreqPresets(39).Ch = "G5, C3"
        FreqPresets(39).Freq = 800.75F
        
        FreqPresets(40).Ch = "G4, C3"
        FreqPresets(40).Freq = 800.875F
        
        FreqPresets(41).Ch = "G3, C2"
        FreqPresets(41).Freq = 801.5F
        
        FreqPresets(42).Ch = "G2, C2"
        FreqPresets(42).Freq = 801.625F
        
        FreqPresets(43).Ch = "G9, C5"
        FreqPresets(43).Freq = 801.75F
        
        FreqPresets(44).Ch = "G8, C1"
        FreqPresets(44).Freq = 802.125F
        
        FreqPresets(45).Ch = "G1, C2"
        FreqPresets(45).Freq = 802.25F
        
        FreqPresets(46).Ch = "G0, C2"
        FreqPresets(46).Freq = 802.375F
        
        FreqPresets(47).Ch = "G7, C1"
        FreqPresets(47).Freq = 802.5F
        
        FreqPresets(48).Ch = "G6, C1"
        FreqPresets(48).Freq = 802.625F
        
        FreqPresets(49).Ch = "G7, C0"
        FreqPresets(49).Freq = 802.875F
        
        FreqPresets(50).Ch = "G6, C0"
        FreqPresets(50).Freq = 803
        
        FreqPresets(51).Ch = "G5, C2"
        FreqPresets(51).Freq = 803.125F
        
        FreqPresets(52).Ch = "G4, C2"
        FreqPresets(52).Freq = 803.25F
        
        FreqPresets(53).Ch = "G3, C1"
        FreqPresets(53).Freq = 803.875F
        
        FreqPresets(54).Ch = "G2, C1"
        FreqPresets(54).Freq = 804
        
        FreqPresets(55).Ch = "G5, C1"
        FreqPresets(55).Freq = 804.125F
        
        FreqPresets(56).Ch = "G4, C1"
        FreqPresets(56).Freq = 804.25F
        
        FreqPresets(57).Ch = "G5, C0"
        FreqPresets(57).Freq = 804.375F
        
        FreqPresets(58).Ch = "G4, C0"
        FreqPresets(58).Freq = 804.5F
        
        FreqPresets(59).Ch = "G1, C1"
        FreqPresets(59).Freq = 804.625F
        
        FreqPresets(60).Ch = "G0, C1"
        FreqPresets(60).Freq = 804.75F
        
        FreqPresets(61).Ch = "G9, C2"
        FreqPresets(61).Freq = 804.875F
        
        FreqPresets(62).Ch = "G3, C0"
        FreqPresets(62).Freq = 805
        
        FreqPresets(63).Ch = "G2, C0"
        FreqPresets(63).Freq = 805.125F
        
        FreqPresets(64).Ch = "G9, C1"
        FreqPresets(64).Freq = 805.25F
        
        FreqPresets(65).Ch = "G8, C0"
        FreqPresets(65).Freq = 805.375F
        
        FreqPresets(66).Ch = "G9, C0"
        FreqPresets(66).Freq = 805.5F
        
        FreqPresets(67).Ch = "G1, C0"
        FreqPresets(67).Freq = 805.75F
        
        FreqPresets(68).Ch = "G0, C0"
        ' The highest entry, 805.875 = 805 + 7/8, stays below UpperRangeLimit 806, and the lowest,
        ' 794.125, stays above LowerRangeLimit 794.
        FreqPresets(68).Freq = 805.875F

        ' The limits bracket every frequency in the table.
        mdl.LowerRangeLimit = 794
        mdl.UpperRangeLimit = 806
        mdl.IM3 = 0.099
        mdl.Bandwidth = 0.399
        mdl.Make = "Samson"
        mdl.Model = "Synth"
        mdl.Range = "5"
        ' A fixed Guid parsed from a braced string gives this model the same identifier on every
        ' run.
        n = New Guid("{4023B9E1-81E0-42ba-9C23-AE30EBA13FEB}")
        mdl.Guid = n
        ' LoadPresets is called only after FreqPresets is fully populated and the model's fields
        ' are set.
        mdl.LoadPresets()
        ' IsPrebuilt is set after LoadPresets and before the model is added to the collection.
        mdl.IsPrebuilt = True
        PresetModels.Add(mdl)
        ' Clearing the local variable does not remove the model, because PresetModels still holds
        ' a reference to it.
        mdl = Nothing

    End Sub
End Module
End Namespace
