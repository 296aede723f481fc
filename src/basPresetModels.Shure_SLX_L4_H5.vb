' Builds two fixed frequency-preset tables for the "SLX" make/model, one for the "L4 Groups" range
' and one for the "H5 Groups" range, and registers each as a prebuilt entry. Each sub works the
' same way. It refills the shared FreqPresets array with 72 labelled channel frequencies and fills
' in a new clsSystem object's range limits, names and fixed Guid. It then calls LoadPresets and
' adds the object to PresetModels. Because both subs overwrite the same FreqPresets array, each
' must finish its fill and its LoadPresets call before the other sub runs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Namespace DRALAVIA
Partial Module basPresetModels

    ''' <summary>
    ''' Fills FreqPresets with the L4 table of 6 groups × 12 channels and registers a clsSystem
    ''' entry whose range limits are the lowest and highest frequencies in that table.
    ''' </summary>
    Sub Shure_SLX_L4_Groups()
        ' ReDim without Preserve throws away whatever the array held and gives indices 0 to 72.
        ' Index 0 is never filled, so the 72 presets sit at indices 1 to 72.
        ReDim FreqPresets(72)

        ' A fresh object is made on each call, so calling this sub twice would add two separate
        ' entries to PresetModels with the same Guid.
        Dim T As New clsSystem

        ' Entries follow index = (group − 1) × 12 + channel, with labels of the form
        ' "G<group>,C<channel>". For example, G4,C1 is at (4 − 1) × 12 + 1 = 37. Within every
        ' group the frequencies rise with the channel number.
        FreqPresets(1).Ch = "G1,C1"
        FreqPresets(1).Freq = 638.4!
        FreqPresets(2).Ch = "G1,C2"
        FreqPresets(2).Freq = 641.5!
        FreqPresets(3).Ch = "G1,C3"
        FreqPresets(3).Freq = 643.575!
        FreqPresets(4).Ch = "G1,C4"
        FreqPresets(4).Freq = 645.05!
        FreqPresets(5).Ch = "G1,C5"
        FreqPresets(5).Freq = 647.425!
        FreqPresets(6).Ch = "G1,C6"
        FreqPresets(6).Freq = 649.2!
        FreqPresets(7).Ch = "G1,C7"
        FreqPresets(7).Freq = 652.45!
        FreqPresets(8).Ch = "G1,C8"
        FreqPresets(8).Freq = 653.65!
        FreqPresets(9).Ch = "G1,C9"
        FreqPresets(9).Freq = 655.275!
        FreqPresets(10).Ch = "G1,C10"
        FreqPresets(10).Freq = 657.775!
        FreqPresets(11).Ch = "G1,C11"
        FreqPresets(11).Freq = 659.5!
        FreqPresets(12).Ch = "G1,C12"
        ' Without the ! suffix, 660.75 is a Double literal, and Option Strict Off lets it be
        ' assigned with an implicit conversion. The value 660.75 (2643/4) is exact in Single as
        ' well, so nothing is lost.
        FreqPresets(12).Freq = 660.75

        ' Group 2 starts at index 13, which is 12 entries after group 1. Each later group starts
        ' 12 further on.
        FreqPresets(13).Ch = "G2,C1"
        FreqPresets(13).Freq = 639.25!
        FreqPresets(14).Ch = "G2,C2"
        FreqPresets(14).Freq = 640.5!
        FreqPresets(15).Ch = "G2,C3"
        FreqPresets(15).Freq = 642.225!
        FreqPresets(16).Ch = "G2,C4"
        FreqPresets(16).Freq = 644.725!
        FreqPresets(17).Ch = "G2,C5"
        FreqPresets(17).Freq = 646.35!
        FreqPresets(18).Ch = "G2,C6"
        FreqPresets(18).Freq = 647.55!
        FreqPresets(19).Ch = "G2,C7"
        FreqPresets(19).Freq = 650.8!
        FreqPresets(20).Ch = "G2,C8"
        FreqPresets(20).Freq = 652.575!
        FreqPresets(21).Ch = "G2,C9"
        FreqPresets(21).Freq = 654.95!
        FreqPresets(22).Ch = "G2,C10"
        FreqPresets(22).Freq = 656.425!
        FreqPresets(23).Ch = "G2,C11"
        FreqPresets(23).Freq = 658.5!
        FreqPresets(24).Ch = "G2,C12"
        FreqPresets(24).Freq = 661.6!

        FreqPresets(25).Ch = "G3,C1"
        ' 638.2 is the lowest frequency in the whole L4 table, and LowerRangeLimit is set to it
        ' below.
        FreqPresets(25).Freq = 638.2!
        FreqPresets(26).Ch = "G3,C2"
        FreqPresets(26).Freq = 639.675!
        FreqPresets(27).Ch = "G3,C3"
        FreqPresets(27).Freq = 640.8!
        FreqPresets(28).Ch = "G3,C4"
        FreqPresets(28).Freq = 642.45!
        FreqPresets(29).Ch = "G3,C5"
        FreqPresets(29).Freq = 643.75!
        FreqPresets(30).Ch = "G3,C6"
        FreqPresets(30).Freq = 646.2!
        FreqPresets(31).Ch = "G3,C7"
        FreqPresets(31).Freq = 648.325!
        FreqPresets(32).Ch = "G3,C8"
        FreqPresets(32).Freq = 652.225!
        FreqPresets(33).Ch = "G3,C9"
        FreqPresets(33).Freq = 654.525!
        FreqPresets(34).Ch = "G3,C10"
        FreqPresets(34).Freq = 656.575!
        FreqPresets(35).Ch = "G3,C11"
        FreqPresets(35).Freq = 659.6!
        FreqPresets(36).Ch = "G3,C12"
        FreqPresets(36).Freq = 661.575!

        FreqPresets(37).Ch = "G4,C1"
        FreqPresets(37).Freq = 639.775!
        FreqPresets(38).Ch = "G4,C2"
        FreqPresets(38).Freq = 642.5!
        FreqPresets(39).Ch = "G4,C3"
        FreqPresets(39).Freq = 644.2!
        FreqPresets(40).Ch = "G4,C4"
        FreqPresets(40).Freq = 645.6!
        FreqPresets(41).Ch = "G4,C5"
        FreqPresets(41).Freq = 646.7!
        FreqPresets(42).Ch = "G4,C6"
        FreqPresets(42).Freq = 648.25!
        FreqPresets(43).Ch = "G4,C7"
        FreqPresets(43).Freq = 649.5!
        FreqPresets(44).Ch = "G4,C8"
        FreqPresets(44).Freq = 653.1!
        FreqPresets(45).Ch = "G4,C9"
        FreqPresets(45).Freq = 655.425!
        FreqPresets(46).Ch = "G4,C10"
        FreqPresets(46).Freq = 657.45!
        FreqPresets(47).Ch = "G4,C11"
        FreqPresets(47).Freq = 658.775!
        FreqPresets(48).Ch = "G4,C12"
        FreqPresets(48).Freq = 660.9!

        FreqPresets(49).Ch = "G5,C1"
        FreqPresets(49).Freq = 639.1!
        FreqPresets(50).Ch = "G5,C2"
        FreqPresets(50).Freq = 641.225!
        FreqPresets(51).Ch = "G5,C3"
        FreqPresets(51).Freq = 642.55!
        FreqPresets(52).Ch = "G5,C4"
        FreqPresets(52).Freq = 644.575!
        FreqPresets(53).Ch = "G5,C5"
        FreqPresets(53).Freq = 646.9!
        FreqPresets(54).Ch = "G5,C6"
        FreqPresets(54).Freq = 650.5!
        FreqPresets(55).Ch = "G5,C7"
        FreqPresets(55).Freq = 651.75!
        FreqPresets(56).Ch = "G5,C8"
        FreqPresets(56).Freq = 653.3!
        FreqPresets(57).Ch = "G5,C9"
        FreqPresets(57).Freq = 654.4!
        FreqPresets(58).Ch = "G5,C10"
        FreqPresets(58).Freq = 655.8!
        FreqPresets(59).Ch = "G5,C11"
        FreqPresets(59).Freq = 657.5!
        FreqPresets(60).Ch = "G5,C12"
        FreqPresets(60).Freq = 660.225!

        FreqPresets(61).Ch = "G6,C1"
        FreqPresets(61).Freq = 638.425!
        FreqPresets(62).Ch = "G6,C2"
        FreqPresets(62).Freq = 640.4!
        FreqPresets(63).Ch = "G6,C3"
        FreqPresets(63).Freq = 643.425!
        FreqPresets(64).Ch = "G6,C4"
        FreqPresets(64).Freq = 645.475!
        FreqPresets(65).Ch = "G6,C5"
        FreqPresets(65).Freq = 647.775!
        FreqPresets(66).Ch = "G6,C6"
        FreqPresets(66).Freq = 651.675!
        FreqPresets(67).Ch = "G6,C7"
        FreqPresets(67).Freq = 653.8!
        FreqPresets(68).Ch = "G6,C8"
        FreqPresets(68).Freq = 656.25!
        FreqPresets(69).Ch = "G6,C9"
        FreqPresets(69).Freq = 657.55!
        FreqPresets(70).Ch = "G6,C10"
        FreqPresets(70).Freq = 659.2!
        FreqPresets(71).Ch = "G6,C11"
        FreqPresets(71).Freq = 660.325!
        FreqPresets(72).Ch = "G6,C12"
        ' 661.8 is the highest frequency in the whole L4 table, and UpperRangeLimit is set to it
        ' below.
        FreqPresets(72).Freq = 661.8!

        ' These limits are the minimum (G3,C1) and maximum (G6,C12) of the 72 entries above. If an
        ' entry is edited beyond either end, these values must be changed to match.
        T.LowerRangeLimit = 638.2!
        T.UpperRangeLimit = 661.8
        T.Make = "Shure"
        T.Model = "SLX"
        T.Range = "L4 Groups"
        ' The Guid is a fixed literal, so this preset gets the same identifier on every run. It
        ' differs from the one used for H5.
        T.Guid = New Guid("{c5461fc5-5610-4b65-8057-7b0a7657c107}")
        ' Called only after all 72 entries and the limits, names and Guid have been set on T.
        T.LoadPresets()
        T.IsPrebuilt = True
        T.Basic_Edition = True
        ' PresetModels keeps its own reference to the object, so the entry stays registered after
        ' the local is cleared.
        PresetModels.Add(T)
        ' Clears only the local variable. The object added to PresetModels is unaffected.
        T = Nothing
    End Sub

    ''' <summary>
    ''' Same layout as Shure_SLX_L4_Groups: 6 groups × 12 channels at the same indices and with the
    ''' same labels. Every frequency is exactly 120 below its L4 counterpart, for example G1,C1
    ''' 638.4 → 518.4 and G6,C12 661.8 → 541.8.
    ''' </summary>
    Sub Shure_SLX_H5_Groups()
        ' Discards any table left by an earlier sub, so the L4 values cannot leak into this
        ' preset.
        ReDim FreqPresets(72)

        ' A separate clsSystem object, so the H5 entry shares no fields with the L4 entry.
        Dim T As New clsSystem

        FreqPresets(1).Ch = "G1,C1"
        ' 518.4 = 638.4 − 120. The remaining entries follow the same offset from the L4 table.
        FreqPresets(1).Freq = 518.4!
        FreqPresets(2).Ch = "G1,C2"
        FreqPresets(2).Freq = 521.5!
        FreqPresets(3).Ch = "G1,C3"
        FreqPresets(3).Freq = 523.575!
        FreqPresets(4).Ch = "G1,C4"
        FreqPresets(4).Freq = 525.05!
        FreqPresets(5).Ch = "G1,C5"
        FreqPresets(5).Freq = 527.425!
        FreqPresets(6).Ch = "G1,C6"
        FreqPresets(6).Freq = 529.2!
        FreqPresets(7).Ch = "G1,C7"
        FreqPresets(7).Freq = 532.45!
        FreqPresets(8).Ch = "G1,C8"
        FreqPresets(8).Freq = 533.65!
        FreqPresets(9).Ch = "G1,C9"
        FreqPresets(9).Freq = 535.275!
        FreqPresets(10).Ch = "G1,C10"
        FreqPresets(10).Freq = 537.775!
        FreqPresets(11).Ch = "G1,C11"
        FreqPresets(11).Freq = 539.5!
        FreqPresets(12).Ch = "G1,C12"
        ' Like the matching L4 entry, this is a Double literal without the ! suffix. The value
        ' 540.75 (2163/4) is exact in Single too.
        FreqPresets(12).Freq = 540.75

        FreqPresets(13).Ch = "G2,C1"
        FreqPresets(13).Freq = 519.25!
        FreqPresets(14).Ch = "G2,C2"
        FreqPresets(14).Freq = 520.5!
        FreqPresets(15).Ch = "G2,C3"
        FreqPresets(15).Freq = 522.225!
        FreqPresets(16).Ch = "G2,C4"
        FreqPresets(16).Freq = 524.725!
        FreqPresets(17).Ch = "G2,C5"
        FreqPresets(17).Freq = 526.35!
        FreqPresets(18).Ch = "G2,C6"
        FreqPresets(18).Freq = 527.55!
        FreqPresets(19).Ch = "G2,C7"
        FreqPresets(19).Freq = 530.8!
        FreqPresets(20).Ch = "G2,C8"
        FreqPresets(20).Freq = 532.575!
        FreqPresets(21).Ch = "G2,C9"
        FreqPresets(21).Freq = 534.95!
        FreqPresets(22).Ch = "G2,C10"
        FreqPresets(22).Freq = 536.425!
        FreqPresets(23).Ch = "G2,C11"
        FreqPresets(23).Freq = 538.5!
        FreqPresets(24).Ch = "G2,C12"
        FreqPresets(24).Freq = 541.6!

        FreqPresets(25).Ch = "G3,C1"
        ' 518.2 (G3,C1) is the lowest frequency in the H5 table and becomes LowerRangeLimit.
        FreqPresets(25).Freq = 518.2!
        FreqPresets(26).Ch = "G3,C2"
        FreqPresets(26).Freq = 519.675!
        FreqPresets(27).Ch = "G3,C3"
        FreqPresets(27).Freq = 520.8!
        FreqPresets(28).Ch = "G3,C4"
        FreqPresets(28).Freq = 522.45!
        FreqPresets(29).Ch = "G3,C5"
        FreqPresets(29).Freq = 523.75!
        FreqPresets(30).Ch = "G3,C6"
        FreqPresets(30).Freq = 526.2!
        FreqPresets(31).Ch = "G3,C7"
        FreqPresets(31).Freq = 528.325!
        FreqPresets(32).Ch = "G3,C8"
        FreqPresets(32).Freq = 532.225!
        FreqPresets(33).Ch = "G3,C9"
        FreqPresets(33).Freq = 534.525!
        FreqPresets(34).Ch = "G3,C10"
        FreqPresets(34).Freq = 536.575!
        FreqPresets(35).Ch = "G3,C11"
        FreqPresets(35).Freq = 539.6!
        FreqPresets(36).Ch = "G3,C12"
        FreqPresets(36).Freq = 541.575!

        FreqPresets(37).Ch = "G4,C1"
        FreqPresets(37).Freq = 519.775!
        FreqPresets(38).Ch = "G4,C2"
        FreqPresets(38).Freq = 522.5!
        FreqPresets(39).Ch = "G4,C3"
        FreqPresets(39).Freq = 524.2!
        FreqPresets(40).Ch = "G4,C4"
        FreqPresets(40).Freq = 525.6!
        FreqPresets(41).Ch = "G4,C5"
        FreqPresets(41).Freq = 526.7!
        FreqPresets(42).Ch = "G4,C6"
        FreqPresets(42).Freq = 528.25!
        FreqPresets(43).Ch = "G4,C7"
        FreqPresets(43).Freq = 529.5!
        FreqPresets(44).Ch = "G4,C8"
        FreqPresets(44).Freq = 533.1!
        FreqPresets(45).Ch = "G4,C9"
        FreqPresets(45).Freq = 535.425!
        FreqPresets(46).Ch = "G4,C10"
        FreqPresets(46).Freq = 537.45!
        FreqPresets(47).Ch = "G4,C11"
        FreqPresets(47).Freq = 538.775!
        FreqPresets(48).Ch = "G4,C12"
        FreqPresets(48).Freq = 540.9!

        FreqPresets(49).Ch = "G5,C1"
        FreqPresets(49).Freq = 519.1!
        FreqPresets(50).Ch = "G5,C2"
        FreqPresets(50).Freq = 521.225!
        FreqPresets(51).Ch = "G5,C3"
        FreqPresets(51).Freq = 522.55!
        FreqPresets(52).Ch = "G5,C4"
        FreqPresets(52).Freq = 524.575!
        FreqPresets(53).Ch = "G5,C5"
        FreqPresets(53).Freq = 526.9!
        FreqPresets(54).Ch = "G5,C6"
        FreqPresets(54).Freq = 530.5!
        FreqPresets(55).Ch = "G5,C7"
        FreqPresets(55).Freq = 531.75!
        FreqPresets(56).Ch = "G5,C8"
        FreqPresets(56).Freq = 533.3!
        FreqPresets(57).Ch = "G5,C9"
        FreqPresets(57).Freq = 534.4!
        FreqPresets(58).Ch = "G5,C10"
        FreqPresets(58).Freq = 535.8!
        FreqPresets(59).Ch = "G5,C11"
        FreqPresets(59).Freq = 537.5!
        FreqPresets(60).Ch = "G5,C12"
        FreqPresets(60).Freq = 540.225!

        FreqPresets(61).Ch = "G6,C1"
        FreqPresets(61).Freq = 518.425!
        FreqPresets(62).Ch = "G6,C2"
        FreqPresets(62).Freq = 520.4!
        FreqPresets(63).Ch = "G6,C3"
        FreqPresets(63).Freq = 523.425!
        FreqPresets(64).Ch = "G6,C4"
        FreqPresets(64).Freq = 525.475!
        FreqPresets(65).Ch = "G6,C5"
        FreqPresets(65).Freq = 527.775!
        FreqPresets(66).Ch = "G6,C6"
        FreqPresets(66).Freq = 531.675!
        FreqPresets(67).Ch = "G6,C7"
        FreqPresets(67).Freq = 533.8!
        FreqPresets(68).Ch = "G6,C8"
        FreqPresets(68).Freq = 536.25!
        FreqPresets(69).Ch = "G6,C9"
        FreqPresets(69).Freq = 537.55!
        FreqPresets(70).Ch = "G6,C10"
        FreqPresets(70).Freq = 539.2!
        FreqPresets(71).Ch = "G6,C11"
        FreqPresets(71).Freq = 540.325!
        FreqPresets(72).Ch = "G6,C12"
        ' 541.8 (G6,C12) is the highest frequency in the H5 table and becomes UpperRangeLimit.
        FreqPresets(72).Freq = 541.8!

        ' 518.2 and 541.8 are the L4 limits 638.2 and 661.8 each minus 120. They must match the
        ' table's minimum and maximum if entries change.
        T.LowerRangeLimit = 518.2!
        T.UpperRangeLimit = 541.8
        T.Make = "Shure"
        T.Model = "SLX"
        ' Only Range and the Guid tell this entry apart from the L4 one, since Make and Model are
        ' the same strings.
        T.Range = "H5 Groups"

        ' A different fixed Guid from the L4 entry, so the two registered presets can be told
        ' apart by identifier.
        T.Guid = New Guid("{C0A27CD0-6F7D-4b9b-BE45-406A8E72021D}")

        ' As in the L4 sub, this is called only after the whole H5 table and the fields above are
        ' in place.
        T.LoadPresets()
        T.IsPrebuilt = True
        T.Basic_Edition = True
        ' Registered after the L4 entry only if the subs are called in that order. This sub does
        ' not enforce any order.
        PresetModels.Add(T)
        ' Releases just the local reference. The registered object remains reachable through
        ' PresetModels.
        T = Nothing
    End Sub

End Module
End Namespace
