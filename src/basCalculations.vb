Namespace DRALAVIA
''' <summary>
''' All frequency arithmetic in this module uses Integer or Long values scaled by 10000, so four
''' decimal places are kept exactly. For example, 470.125 becomes 4701250. Single values such as
''' Freq, Bandwidth, IM3, IM3tx3, IM5 and IM7 are multiplied by 10000 at each boundary and divided
''' by 10000 for display. CInt overflows for scaled values above Integer.MaxValue, which means
''' inputs above about 214748.36.
''' </summary>
Module basCalculations
    Public Enum System_Level
        All
        Zone
        Assignment
        System
    End Enum

    ''' <summary>
    ''' Order is 0 for a direct hit, 3 or 5 for a two-transmitter IMD hit, and 1 for a triple beat.
    ''' HitListItem is a Structure, so HitList.Add stores a copy, and reusing one Hit variable for
    ''' several entries is fine.
    ''' </summary>
    Public Structure HitListItem
        Dim Order As Integer 'Order>0 = IMDx Order
        Dim Text As String
    End Structure

    ''' <summary>
    ''' HitList is filled only in collect mode.
    ''' </summary>
    Public HitList As List(Of HitListItem) = New List(Of HitListItem)
    Public strT2 As String = "ue"
    ''' <summary>
    ''' This flag chooses between two modes. When True, every test records each hit in HitList and
    ''' keeps going, so the hit list dialog can show them all. When False, every test returns at its
    ''' first hit, which is the fast path used by RangeSearch and NoUI.
    ''' </summary>
    Private blnApproveFreq As Boolean
    Public blnApproved As Boolean

    'Calculation Subs
    Friend Sub ClearIMDHits()
        ' This also clears the candidates and refreshes the list, so every caller loses its
        ' uncommitted candidates.
        colIMD3hits.Clear()
        colIMD5hits.Clear()
        colIMD3tx3hits.Clear()

        RFSystems.ClearCandidates()
        frmMain.Listview_Update()
    End Sub

    ''' <summary>
    ''' This tests every step from sngRangeLow to sngRangeHigh, or else the presets or the FreqStep
    ''' range of RangeSystem. It adds each frequency that passes as a candidate in RFSystems. When
    ''' RangeSystem has no presets, its FreqStep is used as the step and must be nonzero, because a
    ''' For loop with Step 0 never ends. The function returns False only when the user cancels at
    ''' the too-many-frequencies prompt.
    ''' </summary>
    Friend Function RangeSearch(ByRef sngRangeLow As Single, ByRef sngRangeHigh As Single, ByRef sngRangeStep As Single, _
        Optional ByRef sZone As String = "", Optional ByRef RangeSystem As clsSystem = Nothing, Optional ByVal NoUI As Boolean = False) As Boolean
        'Tests a range of frequencies between sngRangeLow and sngRangeHigh,
        'stepping through the range by sngRangeStep.

        Dim TestFreqColl As New colTestFreq
        Dim TestFreq As clsSystem 'single frequency to be tested
        Dim PresetSys As clsSystem
        Dim iPreset As Short
        Dim i, X, lngFreqCount As Integer
        Dim sLastStatusText As String = ""
        Dim MyTestFreq As clsTestFreq

        'Create a stopwatch for timing
        Dim MyWatch As New System.Diagnostics.Stopwatch
        MyWatch.Start()

        'Convert Variant to Long to avoid Single data type arithmetic rounding errors
        Dim lngRangeLow As Integer = CInt(sngRangeLow * 10000)
        ' The bounds and step are scaled to integers so the For loop lands exactly on each step.
        ' For example, 470 to 470.5 with step 0.025 becomes 4700000 to 4705000 with step 250,
        ' which gives 21 frequencies.
        Dim lngRangeHigh As Integer = CInt(sngRangeHigh * 10000)
        Dim lngRangeStep As Integer = CInt(sngRangeStep * 10000)

        ' First-hit mode: each candidate is rejected at its first conflict and no HitList entries
        ' are made.
        blnApproveFreq = False
        ClearIMDHits()


        ' sZone is ByRef, so the caller's variable also receives the active zone.
        If Len(sZone) = 0 Then sZone = Setting.Active_Zone
        ' This rebuilds the existing IMD products for the zone, which testIMDx looks up when
        ' TestRange is True.
        IMDxHits(sZone) 'calc existing freqs

        X = 0
        MyTestFreq = New clsTestFreq

        If TypeName(RangeSystem) = "Nothing" Then
            'Build TestFreq collection from Setting.Frequency variables
            For i = lngRangeLow To lngRangeHigh Step lngRangeStep
                ' If the user cancels here, the function exits with the default False after
                ' ClearIMDHits has already removed the previous candidates.
                If X < Integer.MaxValue Then
                    X += 1
                    ' A manually entered range has zero bandwidth and zero spacings, so only
                    ' exact-frequency IMD matches count against it.
                    MyTestFreq = TestFreqColl.Add(i, "", 0, 0, 0, 0, 0, "")

                Else
                    If MsgBox("To many discrete frequencies created.  Only the first " & X _
                    & " values will be tested." & vbCrLf & vbCrLf & _
                    "Warning: This will take an extraordinary long time to test this number of frequencies." & vbCrLf & _
                    "Choose Cancel to exit this test or OK to proceed.", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.Cancel Then
                        Exit Function
                    End If
                    Exit For
                End If
            Next i
        Else 'User wants to test a system into the system
            ' If a system carries no presets of its own, it takes them from its model in
            ' PresetModels, and the system's Preset_Array is replaced.
            If RangeSystem.PresetCount = 0 AndAlso TypeName(PresetModels(RangeSystem.Guid)) <> "Nothing" Then
                PresetSys = PresetModels(RangeSystem.Guid)
                If PresetSys.PresetCount > 0 Then
                    RangeSystem.Preset_Array = PresetSys.Preset_Array
                End If
            End If
            'sets this range system assuming there are preset freq and channels
            If RangeSystem.PresetCount > 0 Then
                For iPreset = 1 To RangeSystem.PresetCount
                    ' Zero-valued preset slots are skipped. With presets, the low and high limits
                    ' are ignored entirely.
                    If RangeSystem(iPreset) > 0.0F Then
                        MyTestFreq = TestFreqColl.Add(CInt(RangeSystem(iPreset) * 10000), RangeSystem.PresetChannel(iPreset), _
                             RangeSystem.Bandwidth, RangeSystem.IM3, RangeSystem.IM3tx3, RangeSystem.IM5, RangeSystem.IM7, RangeSystem.Model)
                        MyTestFreq.Guid = RangeSystem.Guid
                        MyTestFreq.Status = RangeSystem.Status
                    End If
                Next iPreset
            Else 'No Preset information
                'sets this range system assuming there are both a frequency range and step size
                For i = lngRangeLow To lngRangeHigh Step CInt(RangeSystem.FreqStep * 10000)
                    If X < Integer.MaxValue Then
                        X += 1
                    Else
                        If MsgBox("To many discrete frequencies created.  Only the first " & X _
                        & " values will be tested." & vbCrLf & vbCrLf & _
                        "Warning: This will take an extraordinary long time to test this number of frequencies." & vbCrLf & _
                        "Choose Cancel to exit this test or OK to proceed.", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.Cancel Then
                            Exit Function
                        End If
                        Exit For
                    End If
                    MyTestFreq = TestFreqColl.Add(i, "", RangeSystem.Bandwidth, RangeSystem.IM3, RangeSystem.IM3tx3, RangeSystem.IM5, RangeSystem.IM7, RangeSystem.Model)
                    MyTestFreq.Guid = RangeSystem.Guid
                Next i
            End If

        End If

        lngFreqCount = TestFreqColl.Count


        ' The progress bar maximum equals the number of frequencies, and each loop pass adds 1, so
        ' the bar ends full.
        If Not NoUI Then
            'Initialize the progress bar
            frmMain.pbProgress.Maximum = lngFreqCount
            frmMain.pbProgress.Value = 0
            'Save current status text
            sLastStatusText = frmMain.sbPanel1.Text
            frmMain.sbPanel1.Text = "Testing frequency range."
            'Update programatic sbStatus
            frmMain.sbStatus.Refresh()
        End If

        Do While TestFreqColl.Count 'Loop through all Testing Freqs in the TestFreq Collection
            'Call the setup function to return a random frequency to test
            MyTestFreq = TestFreqColl.RandomFreq

            'Check for a direct hit
            If testDirectHit(MyTestFreq.mvarFreq, MyTestFreq.Bandwidth) Then

            Else 'Perform all other allocation tests

                If testIMDx(MyTestFreq.mvarFreq, MyTestFreq.IM3, MyTestFreq.IM3tx3, MyTestFreq.IM5, sZone, True) Then

                Else
                    'No hits on test freq, so add it to the candidate list

                    TestFreq = RFSystems.Add(MyTestFreq.Freq / 10000, "", "", "", sZone, True)
                    ' clsTestFreq holds bandwidth and spacings in scaled units, so they are
                    ' divided back by 10000 for clsSystem.
                    TestFreq.Bandwidth = MyTestFreq.Bandwidth / 10000
                    TestFreq.Channel = MyTestFreq.Channel
                    TestFreq.Model = MyTestFreq.Model
                    TestFreq.IM3 = MyTestFreq.IM3 / 10000
                    TestFreq.IM3tx3 = MyTestFreq.IM3tx3 / 10000
                    TestFreq.IM5 = MyTestFreq.IM5 / 10000
                    TestFreq.IM7 = MyTestFreq.IM7 / 10000

                    'Added this code to pass range system variables to testfreq, (makes compare system funciton unneeded)
                    If TypeName(RangeSystem) = "Nothing" Then
                    Else 'this sub was called from adding a system and not from a search range
                        'Order is important here, b/c of dependent variable on Lower test freq range exists
                        TestFreq.UpperRangeLimit = RangeSystem.UpperRangeLimit
                        TestFreq.LowerRangeLimit = RangeSystem.LowerRangeLimit
                        TestFreq.Xtal_Multiplier = RangeSystem.Xtal_Multiplier
                        TestFreq.Xtal_Offset = RangeSystem.Xtal_Offset
                        TestFreq.FreqStep = RangeSystem.FreqStep

                        TestFreq.Range = RangeSystem.Range

                        TestFreq.Make = RangeSystem.Make
                        TestFreq.Guid = RangeSystem.Guid
                        TestFreq.sName = RangeSystem.sName
                        TestFreq.Zone = RangeSystem.Zone
                        TestFreq.Color = RangeSystem.Color
                        TestFreq.Assignment = RangeSystem.Assignment
                        TestFreq.IsPrebuilt = RangeSystem.IsPrebuilt
                        TestFreq.Preset_Array = RangeSystem.Preset_Array
                        TestFreq.Status = RangeSystem.Status

                    End If

                    ' Adding the new candidate's products now means the next candidates in this
                    ' same search are tested against it as well as against the existing systems.
                    Add_New_IMDHit(sZone, TestFreq.mvarFreq)
                End If
            End If

            If Not NoUI Then
                frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
            End If
        Loop

        MyWatch.Stop()
        If Not NoUI Then
            'Display Elapsed Time to user
            frmMain.sbPanel2.Text = "Search Time: " & MyWatch.Elapsed.ToString

            'Restore status bar text
            frmMain.sbPanel1.Text = sLastStatusText

            'Update programatic sbStatus
            frmMain.sbStatus.Refresh()

            frmMain.Listview_Update()
            'Reset the progress bar
            frmMain.pbProgress.Value = 0
        End If

        'Destroy objects
        MyTestFreq = Nothing
        TestFreq = Nothing
        TestFreqColl = Nothing

        RangeSearch = True
    End Function

    Friend Function TestSingleFreq(ByRef TestFreq As clsSystem, Optional ByVal NoUI As Boolean = False) As Boolean
        'Accepts a pointer to a clsSystem object to test for allocations.
        'If the object is allocated, it is automatically entered into the collection.
        Dim thisSys As clsSystem

        'Set approval flag
        blnApproveFreq = Not NoUI
        blnApproved = True

        If testDirectHit(TestFreq.mvarFreq, CInt(TestFreq.Bandwidth * 10000)) Then
            If Not NoUI Then
                If blnApproved Then
                    frmHitList.ShowDialog()
                End If
            Else
                Return False
            End If
        End If

        If blnApproved = False AndAlso Not NoUI Then
            Beep()
            frmMain.sbPanel1.Text = "Direct Hit"
            frmMain.sbStatus.Refresh()
            Return False
        End If

        ' TestRange is False here, so the precomputed colIMD3hits and related lists are not
        ' consulted. Only the explicit combinations are tested, and only in TestFreq.Zone.
        If testIMDx(TestFreq.mvarFreq, CInt(TestFreq.IM3 * 10000), CInt(TestFreq.IM3tx3 * 10000), CInt(TestFreq.IM5 * 10000), TestFreq.Zone, False) Then
            If NoUI Then
                'False return.  Hits don't show in the hit list when the NoUI flag is enabled.
                Return False
            Else
                frmHitList.ShowDialog()
                If blnApproved = False Then Return False 'IMDx hit cannot be forced
            End If
        End If

        ' A clone is stored, so the caller's object is never the one held in RFSystems.
        thisSys = RFSystems.Add(TestFreq.Clone())

        If Not NoUI Then
            thisSys.Candidate = True
        End If
        ' IMD products are recorded under Setting.Active_Zone, not TestFreq.Zone.
        Add_New_IMDHit(Setting.Active_Zone, thisSys.mvarFreq)

        If Not NoUI Then
            frmMain.Listview_Update()
            'Reset the progress bar
            frmMain.pbProgress.Value = 0
        End If
        Return True

    End Function

    Friend Sub ReCalculate(Optional ByVal SystemLevel As System_Level = 0, Optional ByVal System_Text As String = "", Optional ByVal Force As Boolean = False)
        Dim i_SysStatus As Integer
        Dim Allocated As Boolean
        'populate a temporary frequency collection from the master frequecy collection
        Dim new_allocate As New List(Of clsSystem)
        Dim AlreadyAllocated As List(Of clsSystem) 'systems to be removed after the recalc process is finished
        Dim next_self_store_for_Undo As colSystem
        Dim Self_Remove As clsSystem
        Dim Old_RFSystems As colSystem
        Dim Assignment_Array() As String
        Dim Assignment_Label As String
        Dim Zone_Label As String
        Dim Not_Valid_System As Boolean
        Dim Newly_Allocated_as_System As clsSystem
        Dim Delete_List As List(Of clsSystem)

        'Create a stopwatch for timing
        Dim MyWatch As New System.Diagnostics.Stopwatch
        MyWatch.Start()

        'Add an Undo here
        next_self_store_for_Undo = Store_RFSystems_for_Undo()
        ' Old_RFSystems is a clone of the undo snapshot. Iterating and trimming it is therefore
        ' unaffected by the ClearAll that follows.
        Old_RFSystems = next_self_store_for_Undo.Clone()
        RFSystems.ClearAll()
        ClearIMDHits()

        frmMain.Listview_Update()

        ' For Zone, Assignment or System level, the systems outside the target are put straight
        ' back into RFSystems, unchanged and untested. They are then removed from Old_RFSystems,
        ' so only the targeted systems are re-tested and they must fit around the rest.
        ' System_Level.All is 0, so this comparison relies on the enum's declared order.
        If SystemLevel > System_Level.All Then
            Delete_List = New List(Of clsSystem)

            If SystemLevel = System_Level.Zone Then
                For Each sys_TEMP_1 As clsSystem In Old_RFSystems
                    If sys_TEMP_1.Zone <> System_Text Then
                        RFSystems.Add(sys_TEMP_1)
                        Delete_List.Add(sys_TEMP_1)

                    End If
                Next
            ElseIf SystemLevel = System_Level.Assignment Then
                ' System_Text must have the form "Zone\Assignment". For example, "North\Stage A"
                ' gives the zone "North" and the assignment "Stage A". Text without a backslash
                ' makes Assignment_Array(1) throw IndexOutOfRangeException.
                Assignment_Array = System_Text.Split(New String() {"\"}, StringSplitOptions.None)
                Zone_Label = Assignment_Array(0)
                Assignment_Label = Assignment_Array(1)

                For Each sys_TEMP_1 As clsSystem In Old_RFSystems
                    If sys_TEMP_1.Zone <> Zone_Label Or sys_TEMP_1.Assignment <> Assignment_Label Then
                        RFSystems.Add(sys_TEMP_1)
                        Delete_List.Add(sys_TEMP_1)
                    End If
                Next
            ElseIf SystemLevel = System_Level.System Then
                For Each sys_TEMP_1 As clsSystem In Old_RFSystems
                    ' System_Text is parsed with the invariant culture, so it needs a "." decimal
                    ' point, as in "470.125". It is compared exactly against the Single Freq.
                    If sys_TEMP_1.Freq <> Convert.ToSingle(System_Text, Globalization.CultureInfo.InvariantCulture) Then
                        RFSystems.Add(sys_TEMP_1)
                        Delete_List.Add(sys_TEMP_1)
                    End If
                Next
            End If

            For Each sys_TEMP As clsSystem In Delete_List
                Old_RFSystems.Remove(sys_TEMP)
            Next
        End If

        ' Force sends every targeted system through re-allocation, even those that would still
        ' pass at their current frequency.
        If Force Then
            For Each sys_TEMP As clsSystem In Old_RFSystems
                'this is a little harsh, consider allowing forced ReCalculation if and only if the system currently satisified all constraints 
                new_allocate.Add(sys_TEMP)
            Next
        Else

            ' Each system is retested against the systems already placed back into RFSystems. A
            ' pass makes TestSingleFreq store a clone, so the system keeps its frequency. A
            ' failure queues it for re-allocation. Because passing systems are added one at a
            ' time, the iteration order of Old_RFSystems decides who keeps a frequency when two of
            ' them conflict.
            Self_Remove = New clsSystem
            For Each Removed_System As clsSystem In Old_RFSystems
                Self_Remove = Removed_System
                i_SysStatus = Self_Remove.Status
                Self_Remove.Status = 0
                If TestSingleFreq(Self_Remove, True) Then
                Else
                    new_allocate.Add(Removed_System)
                End If
                ' The restore applies only to Removed_System. Anything TestSingleFreq stored was
                ' cloned while Status was 0.
                Self_Remove.Status = i_SysStatus
            Next
        End If

        ' The one-argument List.Sort overload takes an IComparer, so Old_RFSystems serves as the
        ' comparer. The resulting order decides which queued system gets first pick of frequencies
        ' in the loop below.
        new_allocate.Sort(Old_RFSystems)

        AlreadyAllocated = New List(Of clsSystem)


        For Each RL_Sys As clsSystem In new_allocate
            'check to see if this frequency is already allocated, if so, remove it from FreqTestColl
            i_SysStatus = RL_Sys.Status
            ' RangeSearch copies RangeSystem.Status into the candidates it builds, so candidates
            ' created during re-allocation carry Status 1. Only RL_Sys itself is restored
            ' afterwards.
            RL_Sys.Status = 1

            ' True here means the system is eligible for RangeSearch. It becomes ineligible if it
            ' has no range limits, has a zero step, or has equal lower and upper limits. Presets
            ' override all three of these rules.
            Not_Valid_System = True
            If RL_Sys.LowerRangeLimit = 0.0F And RL_Sys.UpperRangeLimit = 0.0F Then
                'System was build outside of the range finder interface and 
                'does not have range finder limits.  Don't allow it to be re-allocated in the RangeSearch Function.
                Not_Valid_System = False
            End If
            If RL_Sys.FreqStep = 0.0F Then Not_Valid_System = False
            If RL_Sys.LowerRangeLimit = RL_Sys.UpperRangeLimit Then Not_Valid_System = False

            If RL_Sys.PresetCount > 0 Then
                Not_Valid_System = True
            End If

            If Not_Valid_System Then
                ' Zone is passed ByRef. If it is empty, RangeSearch replaces it with
                ' Setting.Active_Zone, and Visual Basic copies that value back into RL_Sys.Zone.
                ' The bounds and step are also passed ByRef, but RangeSearch only reads them.
                Allocated = RangeSearch(RL_Sys.LowerRangeLimit, RL_Sys.UpperRangeLimit, RL_Sys.FreqStep, RL_Sys.Zone, RL_Sys, True)

                If Allocated Then
                    ' RangeSearch leaves every passing frequency as a candidate. One is chosen at
                    ' random and un-flagged so it stays as a normal system. ClearIMDHits then
                    ' calls RFSystems.ClearCandidates for the rest, so the un-flagging must happen
                    ' first. RangeSearch returns True even when nothing passed, so Candidate_Count
                    ' is the real test of success.
                    If RFSystems.Candidate_Count > 0 Then
                        RFSystems.Random_Candidate.Candidate = False
                        ClearIMDHits()
                        AlreadyAllocated.Add(RL_Sys)
                    End If

                End If
            End If
            RL_Sys.Status = i_SysStatus

        Next

        ' Systems that received a new frequency are dropped from new_allocate. Whatever remains is
        ' placed back at its old frequency below and marked Status 2. IndexOf finds each one
        ' because it is the same object reference taken from new_allocate.
        For Each Already_Allocated_System As clsSystem In AlreadyAllocated
            new_allocate.RemoveAt(new_allocate.IndexOf(Already_Allocated_System))
        Next

        For Each Newstolist_system As clsSystem In new_allocate
            Newly_Allocated_as_System = RFSystems.Add(Newstolist_system.Clone)
            Newly_Allocated_as_System.Status = 2 'allocated in conflict
        Next

        MyWatch.Stop()
        frmMain.sbPanel2.Text = "Search Time: " & MyWatch.Elapsed.ToString

        frmMain.Treeview_Init()
        frmMain.Graph_Display()

    End Sub


    ''' <summary>
    ''' This function returns True when any IMD hit is found. The helpers take testIMDx ByRef and
    ''' set it to True on a hit. In collect mode (blnApproveFreq True) the "And Not blnApproveFreq"
    ''' guards never return early, so every combination is checked and HitList fills. In that case
    ''' the ByRef flag, returned at the end, is the only record that a hit happened. The spacing
    ''' used is always that of the frequency being hit (F1 in the helpers), never that of the
    ''' sources.
    ''' </summary>
    Private Function testIMDx(ByRef lngTestFreq As Integer, ByRef lngTestIMD3 As Integer, ByRef lngTestIMD3TX3 As Integer, _
        ByRef lngTestIMD5 As Integer, Optional ByRef sZone As String = "", Optional ByRef TestRange As Boolean = False) As Boolean
        '===============================================================================
        'Purpose: Performs IMD 3rd test only.  All actual hits are recalculated before
        '           the new frequency is tested using clac_IMD3rd.
        'Date:  18 Oct 2000
        'Arguments:     lngTestFreq:  frequency to be tested.  the lngTestFreq must
        '                             be of data type long for noise floor calculations.
        'Changes: None
        '===============================================================================

        Dim ExistingSearchFreq As Integer
        Dim ExistingTXFreq As Integer

        'If the IMDhits are coming from a user entered RangeSearch Range
        'then them first look and see if there is a IMDHit at testfreq.  (because that hit has to be bad 
        'if automatically fails)
        If TestRange Then
            ' This step only runs during a range search. A test frequency within plus or minus the
            ' spacing of a precomputed product is rejected at once, without a HitList entry. For
            ' example, 4701250 with spacing 250 is hit by any product from 4701000 to 4701500.
            If Setting.gblnTestIMD3 AndAlso LookInsideIMDxHits(colIMD3hits, lngTestFreq, lngTestIMD3) Then
                Return True
            End If
            If Setting.gblnTestIMD3tx3 AndAlso LookInsideIMDxHits(colIMD3tx3hits, lngTestFreq, lngTestIMD3TX3) Then
                Return True
            End If
            If Setting.gblnTestIMD5 AndAlso LookInsideIMDxHits(colIMD5hits, lngTestFreq, lngTestIMD5) Then
                Return True
            End If
        End If
        'testIMDX-V2: Version 2 looks for Existing_TV1 & Existing_TV2 IMDx that matches the TestFreq,
        'TestFreq should never be placed between Exsting_TV1, Existing_TV2 or both
        If Test_TV1_and_TV2_on_Candidate(testIMDx, lngTestFreq, lngTestIMD3, lngTestIMD5) And Not blnApproveFreq Then Return True

        'Look for IMD X of Existing_TV1 against {TestFreqs , Existing_TV2}
        'Look for IMD X of Existing_TV2 against {TestFreqs, Exsting_TV1)
        'Loook for Exsting_TV1 and Existing_TV2 IMDx that matches TestFreqs
        If Test_Candidate_and_TV_on_Existing_Freqs(testIMDx, lngTestFreq, sZone) And Not blnApproveFreq Then Return True

        Dim sys_ExistingSystem As New clsSystem
        Dim sys_TempSystem As clsSystem

        ' An empty sZone matches systems in every zone, and the same rule applies in the inner
        ' loops.
        For Each sys_ExistingSystem In RFSystems
            ExistingSearchFreq = sys_ExistingSystem.mvarFreq
            If sys_ExistingSystem.Zone = sZone Or Len(sZone) = 0 Then
                If testIMDWindow(lngTestFreq, ExistingSearchFreq) Then
                    ' This checks whether the existing system combined with any TV carrier lands
                    ' on the candidate.
                    If Test_Existing_and_TV_on_Candidate_Freqs(testIMDx, lngTestFreq, lngTestIMD3, lngTestIMD5, ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName) And Not blnApproveFreq Then Return True
                    sys_TempSystem = New clsSystem
                    For Each sys_ExistingSystem_to_TX As clsSystem In RFSystems
                        ExistingTXFreq = sys_ExistingSystem_to_TX.mvarFreq

                        If sys_ExistingSystem_to_TX.Zone = sZone Or Len(sZone) = 0 Then
                            If testIMDWindow(lngTestFreq, ExistingSearchFreq, ExistingTXFreq) Then

                                ' This checks 2*Existing - TX on the candidate. For example,
                                ' 2*4703000 - 4701000 = 4705000.
                                If Setting.gblnTestIMD3 AndAlso _
                                    Discrete_TwoTX_IMDxTest(testIMDx, 3, lngTestFreq, lngTestIMD3, " Test", ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName, ExistingTXFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName) _
                                    And Not blnApproveFreq Then

                                    Return True
                                End If
                                ' This checks 3*Existing - 2*TX on the candidate. For example,
                                ' 3*4703000 - 2*4701000 = 4707000.
                                If Setting.gblnTestIMD5 AndAlso _
                                    Discrete_TwoTX_IMDxTest(testIMDx, 5, lngTestFreq, lngTestIMD5, " Test", ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName, ExistingTXFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName) _
                                    And Not blnApproveFreq Then

                                    Return True
                                End If

                                ' Here the TX system is the victim. Both 2*Test - Existing and
                                ' 2*Existing - Test are checked against it, using its own IM3
                                ' spacing.
                                If Setting.gblnTestIMD3 AndAlso Dual_TwoTX_IMDxTest(testIMDx, 3, sys_ExistingSystem_to_TX.mvarFreq, CInt(sys_ExistingSystem_to_TX.IM3 * 10000), " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, _
                                    lngTestFreq, " Test", ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName) And Not blnApproveFreq Then
                                    Return True
                                End If
                                If Setting.gblnTestIMD5 AndAlso Dual_TwoTX_IMDxTest(testIMDx, 5, sys_ExistingSystem_to_TX.mvarFreq, CInt(sys_ExistingSystem_to_TX.IM5 * 10000), " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, _
                                    lngTestFreq, " Test", ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName) And Not blnApproveFreq Then
                                    Return True
                                End If

                                If Setting.gblnTestIMD3 AndAlso Discrete_TwoTX_IMDxTest(testIMDx, 3, sys_ExistingSystem_to_TX.mvarFreq, CInt(sys_ExistingSystem_to_TX.IM3 * 10000), " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, _
                                    sys_ExistingSystem_to_TX.mvarFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, lngTestFreq, " Test") And Not blnApproveFreq Then
                                    Return True
                                End If
                                'IMD5 Discrete Test
                                If Setting.gblnTestIMD5 AndAlso Discrete_TwoTX_IMDxTest(testIMDx, 5, sys_ExistingSystem_to_TX.mvarFreq, CInt(sys_ExistingSystem_to_TX.IM5 * 10000), " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, _
                                    sys_ExistingSystem_to_TX.mvarFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, lngTestFreq, " Test") And Not blnApproveFreq Then
                                    Return True
                                End If
                            End If
                        End If

                        If Setting.gblnTestIMD3tx3 Then 'test 3rd Order IMD3tx3 hits
                            Dim sys_ExistingSystem_to_TX2 As New clsSystem
                            For Each sys_ExistingSystem_to_TX2 In RFSystems

                                ' Any triple with two equal frequencies is skipped, because it
                                ' cannot form a three-transmitter product.
                                If sys_ExistingSystem.Freq = sys_ExistingSystem_to_TX.Freq Or sys_ExistingSystem.Freq = sys_ExistingSystem_to_TX2.Freq Or sys_ExistingSystem_to_TX.Freq = sys_ExistingSystem_to_TX2.Freq Then

                                ElseIf sys_ExistingSystem_to_TX2.Zone = sZone Or Len(sZone) = 0 Then
                                    If testIMDWindow(lngTestFreq, ExistingSearchFreq, ExistingTXFreq, 1, sys_ExistingSystem_to_TX2.mvarFreq) Then

                                        ' This checks whether Test + TX - TX2 lands on the
                                        ' existing system, within that system's IM3tx3 spacing.
                                        If Discrete_ThreeTX_IMDxTest(testIMDx, 1, ExistingSearchFreq, CInt(sys_ExistingSystem.IM3tx3 * 10000), " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName, _
                                            lngTestFreq, " Test", ExistingTXFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, _
                                            sys_ExistingSystem_to_TX2.mvarFreq, " (" & sys_ExistingSystem_to_TX2.Model & ") " & sys_ExistingSystem_to_TX2.sName) _
                                            And Not blnApproveFreq Then

                                            Return True
                                        End If

                                        ' TX + TX2 - Test is symmetric in TX and TX2. Requiring
                                        ' TX2 < TX tests each pair once and avoids duplicate hits.
                                        If sys_ExistingSystem_to_TX2.Freq < sys_ExistingSystem_to_TX.Freq AndAlso Discrete_ThreeTX_IMDxTest(testIMDx, 1, ExistingSearchFreq, CInt(sys_ExistingSystem.IM3tx3 * 10000), " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName, _
                                            ExistingTXFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, sys_ExistingSystem_to_TX2.mvarFreq, _
                                             " (" & sys_ExistingSystem_to_TX2.Model & ") " & sys_ExistingSystem_to_TX2.sName, lngTestFreq, _
                                            " Test") And Not blnApproveFreq Then

                                            Return True
                                        End If
                                        ' Existing + TX - TX2 on the candidate is symmetric in
                                        ' Existing and TX. Requiring Existing < TX avoids testing
                                        ' the same pair twice.
                                        If sys_ExistingSystem.Freq < sys_ExistingSystem_to_TX.Freq AndAlso Discrete_ThreeTX_IMDxTest(testIMDx, 1, lngTestFreq, lngTestIMD3TX3, " Test", ExistingSearchFreq, " (" & sys_ExistingSystem.Model & ") " & sys_ExistingSystem.sName, _
                                            ExistingTXFreq, " (" & sys_ExistingSystem_to_TX.Model & ") " & sys_ExistingSystem_to_TX.sName, sys_ExistingSystem_to_TX2.mvarFreq, _
                                             " (" & sys_ExistingSystem_to_TX2.Model & ") " & sys_ExistingSystem_to_TX2.sName) And Not blnApproveFreq Then

                                            Return True

                                        End If
                                    End If
                                End If
                            Next
                            sys_ExistingSystem_to_TX2 = Nothing
                        End If

                    Next
                End If
            End If
        Next

        sys_ExistingSystem = Nothing
        sys_TempSystem = Nothing
        Return testIMDx

    End Function

    ''' <summary>
    ''' This returns True when the test band overlaps any DTV channel, an NTSC carrier window, or
    ''' the band of an existing system. Bands are centre plus or minus half the bandwidth. For
    ''' example, 4701250 with bandwidth 2000 spans 4700250 to 4702250.
    ''' </summary>
    Private Function testDirectHit(ByRef lngTestFreq As Integer, ByRef lngTestBandwidth As Integer) As Boolean
        Dim rsysExisting As clsSystem
        Dim rNTSC As clsNTSC
        Dim rDTV As clsDTV
        Dim Hit As HitListItem
        Dim boolConflict As Boolean
        Dim sysNTSCP, sysNTSCC As Long
        Dim lngExistingFreq, lngExistingBandwidth As Integer
        Dim lngExitingLowerValue, lngExistingUpperValue As Integer
        Dim lngTestLowerFreq, lngTestUpperFreq As Integer

        testDirectHit = False
        'Determine the bandwidth limits of the test frequency.
        lngTestLowerFreq = CInt(lngTestFreq - (lngTestBandwidth / 2))
        lngTestUpperFreq = CInt(lngTestFreq + (lngTestBandwidth / 2))

        'Test against broadcasts
        rDTV = New clsDTV
        For Each rDTV In DTV
            If (lngTestUpperFreq >= rDTV.mvarLowBound) And (lngTestLowerFreq <= rDTV.mvarHighBound) Then
                'Direct hit.  Return "True" to check the next test freq.
                testDirectHit = True
                ' In first-hit mode the function returns at the first conflict. In collect mode it
                ' records the hit and keeps checking.
                If blnApproveFreq Then
                    'Add this hit to the hit list
                    Hit.Order = 0
                    Hit.Text = "Direct hit: " & Format(lngTestFreq / 10000, "###.000#") & " falls within DTV " & CStr(rDTV.Channel)
                    HitList.Add(Hit)
                Else
                    rDTV = Nothing
                    rsysExisting = Nothing
                    Exit Function
                End If
            End If
        Next rDTV
        rDTV = Nothing

        'Test against television
        rNTSC = New clsNTSC
        For Each rNTSC In NTSC
            boolConflict = False
            'Determine the Picture Base Values and its complimentary test bandwidth.
            sysNTSCP = rNTSC.PictureBaseValue - Setting.glngPictureLowSep
            ' The picture window is asymmetric, spanning from the low separation below the picture
            ' carrier to the high separation above it.
            sysNTSCC = rNTSC.PictureBaseValue + Setting.glngPictureHighSep
            'Perform a direct hit test on Picture Base > Test Freq > Picture Base + 1.25 MHz
            If (sysNTSCP >= lngTestLowerFreq) And (sysNTSCP <= lngTestUpperFreq) Then boolConflict = True
            ' The four checks together catch any overlap, including one window containing the
            ' other. Windows that only touch at an endpoint still count as a conflict.
            If (sysNTSCC >= lngTestLowerFreq) And (sysNTSCC <= lngTestUpperFreq) Then boolConflict = True
            If (lngTestLowerFreq >= sysNTSCP) And (lngTestLowerFreq <= sysNTSCC) Then boolConflict = True
            If (lngTestUpperFreq >= sysNTSCP) And (lngTestUpperFreq <= sysNTSCC) Then boolConflict = True
            If boolConflict Then
                testDirectHit = True
                If blnApproveFreq Then
                    'Add this hit to the hit list
                    Hit.Order = 0
                    Hit.Text = "Direct hit from " & Format(rNTSC.Picture, "###.000") & " (" & CStr(rNTSC.Channel) & "P) on " & Format(lngTestFreq / 10000, "###.000#") & " -> " & Format((rNTSC.PictureBaseValue - lngTestFreq) / 10000, "###.000#") & " away. "
                    HitList.Add(Hit)
                Else
                    rNTSC = Nothing
                    rsysExisting = Nothing
                    Exit Function
                End If
            End If

            'Determine the Color Base Values and its complimentary test bandwidth.
            ' (only test the specific encoding color for the compatability encoding type)
            If Setting.gblnTestColor Then
                boolConflict = False
                sysNTSCP = rNTSC.ColorBaseValue - Setting.glngColorSep
                sysNTSCC = rNTSC.ColorBaseValue + Setting.glngColorSep
                'Perform a direct hit test on Color Base > Test Freq > Color Base + 3.07 MHz
                If (sysNTSCP >= lngTestLowerFreq) And (sysNTSCP <= lngTestUpperFreq) Then boolConflict = True
                If (sysNTSCC >= lngTestLowerFreq) And (sysNTSCC <= lngTestUpperFreq) Then boolConflict = True
                If (lngTestLowerFreq >= sysNTSCP) And (lngTestLowerFreq <= sysNTSCC) Then boolConflict = True
                If (lngTestUpperFreq >= sysNTSCP) And (lngTestUpperFreq <= sysNTSCC) Then boolConflict = True
                If boolConflict Then
                    testDirectHit = True
                    If blnApproveFreq Then
                        'Add this hit to the hit list
                        Hit.Order = 0
                        Hit.Text = "Direct hit from " & Format(rNTSC.Color, "###.000") & " (" & CStr(rNTSC.Channel) & "C) on " & Format(lngTestFreq / 10000, "###.000#") & " -> " & Format((rNTSC.ColorBaseValue - lngTestFreq) / 10000, "###.000#") & " away. "
                        HitList.Add(Hit)
                    Else
                        rNTSC = Nothing
                        rsysExisting = Nothing
                        Exit Function
                    End If
                End If
            End If 'TestColor

            'Determine the Sound Base Values and its complimentary test bandwidth.
            boolConflict = False
            ' The sound window is symmetric, at plus or minus the shared clsNTSC.SoundBandwidth.
            sysNTSCP = rNTSC.SoundBaseValue - clsNTSC.SoundBandwidth
            sysNTSCC = rNTSC.SoundBaseValue + clsNTSC.SoundBandwidth
            'Perform a direct hit test on Sound Base > Test Freq > Sound Base + 0.25 MHz
            If (sysNTSCP >= lngTestLowerFreq) And (sysNTSCP <= lngTestUpperFreq) Then boolConflict = True
            If (sysNTSCC >= lngTestLowerFreq) And (sysNTSCC <= lngTestUpperFreq) Then boolConflict = True
            If (lngTestLowerFreq >= sysNTSCP) And (lngTestLowerFreq <= sysNTSCC) Then boolConflict = True
            If (lngTestUpperFreq >= sysNTSCP) And (lngTestUpperFreq <= sysNTSCC) Then boolConflict = True
            If boolConflict Then
                testDirectHit = True
                If blnApproveFreq Then
                    'Add this hit to the hit list
                    Hit.Order = 0
                    Hit.Text = "Direct hit from " & Format(rNTSC.Sound, "###.000") & " (" & CStr(rNTSC.Channel) & "S) on " & Format(lngTestFreq / 10000, "###.000#") & " -> " & Format((rNTSC.SoundBaseValue - lngTestFreq) / 10000, "###.000#") & " away. "
                    HitList.Add(Hit)
                Else
                    rNTSC = Nothing
                    rsysExisting = Nothing
                    Exit Function
                End If
            End If
        Next rNTSC
        rNTSC = Nothing

        'Test RF Systems
        rsysExisting = New clsSystem
        For Each rsysExisting In RFSystems
            boolConflict = False
            lngExistingFreq = rsysExisting.mvarFreq
            lngExistingBandwidth = CInt(rsysExisting.Bandwidth * 10000)

            'Determine the bandwidth limits of the existing RF System.
            lngExitingLowerValue = CInt(lngExistingFreq - (lngExistingBandwidth / 2))
            lngExistingUpperValue = CInt(lngExistingFreq + (lngExistingBandwidth / 2))

            'Check for a direct hit.
            If (lngExitingLowerValue >= lngTestLowerFreq) And (lngExitingLowerValue <= lngTestUpperFreq) Then boolConflict = True
            If (lngExistingUpperValue >= lngTestLowerFreq) And (lngExistingUpperValue <= lngTestUpperFreq) Then boolConflict = True
            If (lngTestLowerFreq >= lngExitingLowerValue) And (lngTestLowerFreq <= lngExistingUpperValue) Then boolConflict = True
            If (lngTestUpperFreq >= lngExitingLowerValue) And (lngTestUpperFreq <= lngExistingUpperValue) Then boolConflict = True

            If boolConflict Then
                testDirectHit = True
                If blnApproveFreq Then
                    ' An exact centre match exits at once without a HitList entry or further
                    ' checks. The cleared blnApproved then makes TestSingleFreq reject the
                    ' frequency without showing the dialog.
                    If lngExistingFreq = lngTestFreq Then
                        'Direct hit at center frequency.
                        rsysExisting = Nothing
                        blnApproved = False
                        Exit Function
                    Else
                        'Add this hit to the hit list
                        Hit.Order = 0
                        Hit.Text = "Direct hit: " & Format(lngTestFreq / 10000, "###.000#") & " is to close to " _
                        & Format(rsysExisting.Freq, "###.000#") & " -> " & Format((rsysExisting.Freq - (lngTestFreq / 10000)), "###.000#") & " away. " _
                        & rsysExisting.Zone & ", " & rsysExisting.Assignment
                        HitList.Add(Hit)
                    End If
                Else
                    rsysExisting = Nothing
                    Exit Function
                End If
            End If

        Next
        rsysExisting = Nothing
    End Function

    ''' <summary>
    ''' This returns True when every supplied frequency lies strictly within the window of every
    ''' other. For example, with a window of 20000, 4701250 and 4720000 pass (a difference of
    ''' 18750), but 4701250 and 4721250 fail (a difference of 20000). A value of 0 for F3 or F4
    ''' means the argument is absent, and F4 is only used when F3 is given.
    ''' </summary>
    Private Function testIMDWindow(ByVal F1 As Long, ByVal F2 As Long, Optional ByVal F3 As Long = 0, _
    Optional ByVal Order As Integer = 0, Optional ByVal F4 As Long = 0) As Boolean
        'Tests each right, left and center(if F3 is specified) window
        Dim IMDwindow As Long 'IMD window Size IMDfreqs must be supplied by send values

        ' With the window disabled, every pair passes, except triple-beat checks (Order 1), which
        ' always use their own window.
        If (Not Setting.gblnEnableIMDWindow) And (Order <> 1) Then
            Return True
        End If

        If Order = 1 Then
            IMDwindow = Setting.glng3TXIMDWindow
        Else
            IMDwindow = Setting.glngIMDWindow
        End If

        testIMDWindow = True

        If (F1 - F2) >= IMDwindow Then
            Return False
        ElseIf (F2 - F1) >= IMDwindow Then
            Return False
        End If

        If F3 <> 0 Then
            If (F1 - F3) >= IMDwindow Then
                Return False
            ElseIf (F3 - F1) >= IMDwindow Then
                Return False
            ElseIf (F2 - F3) >= IMDwindow Then
                Return False
            ElseIf (F3 - F2) >= IMDwindow Then
                Return False
            End If
        End If

        If (F4 <> 0) And (F3 <> 0) Then
            If (F1 - F4) >= IMDwindow Then
                Return False
            ElseIf (F4 - F1) >= IMDwindow Then
                Return False
            ElseIf (F2 - F4) >= IMDwindow Then
                Return False
            ElseIf (F4 - F2) >= IMDwindow Then
                Return False
            ElseIf (F3 - F4) >= IMDwindow Then
                Return False
            ElseIf (F4 - F3) >= IMDwindow Then
                Return False
            End If
        End If

        Return testIMDWindow

    End Function

    ''' <summary>
    ''' This rebuilds colIMD3hits, colIMD5hits and colIMD3tx3hits from the TV carriers and the
    ''' systems in sZone. Progress advances once per NTSC channel in Test_NTSC_against_NTSC_for_IMDx
    ''' and once per RF system here, which matches the maximum set below.
    ''' </summary>
    Private Sub IMDxHits(ByRef sZone As String)
        'Initialize the progress bar
        frmMain.pbProgress.Maximum = NTSC.Count + RFSystems.Count
        frmMain.pbProgress.Value = 0
        Dim rsysTX1 As clsSystem
        Dim sys_TempSystem As clsSystem
        Dim lngTX1 As Long
        'Save current status text

        Dim sLastStatusText As String = frmMain.sbPanel1.Text
        frmMain.sbPanel1.Text = "Rebuilding the list of existing IMD 3rds."

        'Update programatic sbStatus
        frmMain.sbStatus.Refresh()
        'Call a sub to test every NTSC against every other NTSC for IMD hits
        Test_NTSC_against_NTSC_for_IMDx()

        rsysTX1 = New clsSystem

        'Update progressBar
        For Each rsysTX1 In RFSystems
            lngTX1 = rsysTX1.mvarFreq
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
            If rsysTX1.Zone = sZone Or Len(sZone) = 0 Then
                'This sub call is very expensive, I bet this is costing us processing time
                'Test each NTSC against this RF system for IMD3rd hits
                Test_NTSC_against_TestFreq_for_IMDX(lngTX1)
                'Then test every NTSC against every other existing RF system for 3rd Order Intermod hits.
                'For existing_TX2 No repeats.

                sys_TempSystem = New clsSystem
                Dim lngTX2 As Long
                Dim lngTX3 As Long
                For Each sys_TempSystem In RFSystems

                    If sys_TempSystem.Zone = sZone Or Len(sZone) = 0 Then
                        lngTX2 = sys_TempSystem.mvarFreq

                        If (lngTX1 <> lngTX2) AndAlso testIMDWindow(lngTX1, lngTX2) Then
                            'Test three window values, lngTX1, lngTX2 and lngTX1 - (lngTX2-lngTX1) = lng2BI
                            'lng2BI is the base 2 order intermod frequency.

                            If Setting.gblnTestIMD3 Then
                                If rsysTX1.IM3 > 0 And sys_TempSystem.IM3 > 0 Then
                                    ' Each ordered pair is visited, so both 2*TX2 - TX1 and 2*TX1
                                    ' - TX2 are produced. For example, 4701000 and 4703000 give
                                    ' 4705000 and 4699000.
                                    lngTX3 = 2 * lngTX2 - lngTX1

                                    ' A product is stored only if it too falls within the window
                                    ' of both sources.
                                    If testIMDWindow(lngTX1, lngTX2, lngTX3) Then
                                        colIMD3hits.Add(CInt(lngTX3))
                                    End If
                                End If
                            End If

                            If Setting.gblnTestIMD5 Then
                                If rsysTX1.IM5 > 0 And sys_TempSystem.IM5 > 0 Then
                                    ' This is the fifth-order product. For example, 3*4703000 -
                                    ' 2*4701000 = 4707000.
                                    Dim lngTX5 As Long = 3 * lngTX2 - 2 * lngTX1
                                    If testIMDWindow(lngTX1, lngTX2, lngTX5) Then
                                        colIMD5hits.Add(CInt(lngTX5))
                                    End If
                                End If
                            End If
                            ' This check and the others above require both systems of the pair to
                            ' have a nonzero spacing for that order.
                            If rsysTX1.IM3tx3 > 0 And sys_TempSystem.IM3tx3 > 0 Then
                                If Setting.gblnTestIMD3tx3 Then
                                    'If the double beat lngTX1 - (lngTX2-lngTX1) = lng2BI and lng2Bi < lngTX1 
                                    'then subtract lng2BI from lngTX3.
                                    'Tests to see if the existing frequencies will produce 3rd order of 3 transmitter IMD
                                    Gen_3TX_3rd_hits(sZone, rsysTX1.mvarFreq, sys_TempSystem.mvarFreq)
                                End If
                            End If

                        End If
                    End If
                Next
            End If
        Next rsysTX1

        'Reset the progress bar
        frmMain.pbProgress.Value = 0

        'Restore status bar text
        frmMain.sbPanel1.Text = sLastStatusText

        'Update programatic sbStatus
        frmMain.sbStatus.Refresh()
        'destroy references
        rsysTX1 = Nothing
        sys_TempSystem = Nothing

    End Sub

    ''' <summary>
    ''' This records triple-beat products from F1, F2 and every third system in the zone. For
    ''' example, with F1 = 4701000, F2 = 4702000 and a third system at 4704000, the two products are
    ''' 4703000 (F1 + sys - F2) and 4699000 (F1 + F2 - sys).
    ''' </summary>
    Private Sub Gen_3TX_3rd_hits(ByVal sZone As String, ByVal F1 As Long, ByVal F2 As Long)
        '  two transmitter third Order intermod with the Guard Bands
        '    f2*p - f1*(p-1) = f3 - f4

        'f3 is the triple beat freq
        'f1 is the center freq
        'f4 is a subtractee freq and can be any of the existing rf system freqs that are not f1 or f2 f2*p - f1*(p-1)=f4 for that system freq.

        ' Look for existing hits in the direction toward lower frequencies
        ' (Example just made up: TB = 190.425 from (NewTX=180.350 - EX1=180.150) + EX2= 190.225
        'assuming that there is no guard band

        Dim sys_RFSystem As clsSystem
        'for testing f5
        Dim lng2BI As Long
        Dim lng2Bi_2 As Long

        For Each sys_RFSystem In RFSystems

            If sys_RFSystem.Zone = sZone Or Len(sZone) = 0 Then
                If (F1 <> sys_RFSystem.mvarFreq) And (F2 <> sys_RFSystem.mvarFreq) And (F1 <> F2) Then

                    lng2BI = 0
                    ' A value of 0 means no product. This first product is only formed when F1
                    ' lies below the third system.
                    If F1 < sys_RFSystem.mvarFreq Then
                        lng2BI = F1 + sys_RFSystem.mvarFreq - F2
                    End If

                    ' A product equal to F2 would just repeat an existing transmitter.
                    If lng2BI <> 0 And lng2BI <> F2 Then
                        If testIMDWindow(sys_RFSystem.mvarFreq, F1, lng2BI, 1, F2) Then
                            colIMD3tx3hits.Add(lng2BI)
                        End If
                    End If

                    'Look for existing hits in the direction toward higher frequencies
                    lng2Bi_2 = 0
                    lng2Bi_2 = F1 + F2 - sys_RFSystem.mvarFreq
                    ' A product equal to the third system's own frequency happens when that system
                    ' lies midway between F1 and F2.
                    If lng2Bi_2 <> 0 And lng2Bi_2 <> sys_RFSystem.mvarFreq Then 'new to old
                        If testIMDWindow(sys_RFSystem.mvarFreq, F1, lng2Bi_2, 1, F2) Then
                            colIMD3tx3hits.Add(lng2Bi_2)
                        End If
                    End If
                End If
            End If
        Next
        sys_RFSystem = Nothing
    End Sub

    ''' <summary>
    ''' This incrementally adds the products of one newly accepted frequency with every TV carrier
    ''' and every system in sZone, so later tests see it without a full IMDxHits rebuild.
    ''' </summary>
    Private Sub Add_New_IMDHit(ByRef sZone As String, ByVal NewFreq As Long)
        '+ sub describtion: add last added freq to the collection of new imds

        Dim rsysNTSC As New clsNTSC

        For Each rsysNTSC In NTSC
            'the IMD2 freqs are the NTSC band freq list

            If Setting.gblnTestIMD3 Then
                'test the picture portion of the band
                If testIMDWindow(NewFreq, rsysNTSC.PictureBaseValue) Then
                    AddIMDxHitToCollection(colIMD3hits, rsysNTSC.PictureBaseValue, NewFreq)
                End If
                'test the color portion of the band
                If Setting.gblnTestColor Then
                    If testIMDWindow(NewFreq, rsysNTSC.ColorBaseValue) Then
                        AddIMDxHitToCollection(colIMD3hits, rsysNTSC.ColorBaseValue, NewFreq)
                    End If
                End If
                'test the sound portion of the band
                If testIMDWindow(NewFreq, rsysNTSC.SoundBaseValue) Then
                    AddIMDxHitToCollection(colIMD3hits, rsysNTSC.SoundBaseValue, NewFreq)
                End If
            End If

            If Setting.gblnTestIMD5 Then
                'test the picture portion of the band
                If testIMDWindow(NewFreq, rsysNTSC.PictureBaseValue) Then
                    AddIMDxHitToCollection(colIMD5hits, rsysNTSC.PictureBaseValue, NewFreq)
                End If
                'test the color portion of the band
                If Setting.gblnTestColor Then
                    If testIMDWindow(NewFreq, rsysNTSC.ColorBaseValue) Then
                        AddIMDxHitToCollection(colIMD5hits, rsysNTSC.ColorBaseValue, NewFreq)
                    End If
                End If
                'test the sound portion of the band
                If testIMDWindow(NewFreq, rsysNTSC.SoundBaseValue) Then
                    AddIMDxHitToCollection(colIMD5hits, rsysNTSC.SoundBaseValue, NewFreq)
                End If
            End If
        Next rsysNTSC

        rsysNTSC = Nothing

        Dim rsysExisting As New clsSystem
        'test for other existing hits from existing rf systems since last run
        For Each rsysExisting In RFSystems
            If rsysExisting.Zone = sZone Or Len(sZone) = 0 Then
                ' Only the existing system's spacing gates these products. The new frequency's own
                ' spacings are not checked.
                If rsysExisting.mvarFreq <> NewFreq AndAlso testIMDWindow(NewFreq, rsysExisting.mvarFreq) Then
                    If Setting.gblnTestIMD3 And rsysExisting.IM3 > 0 Then
                        Dim lngFx2bi As Long
                        Dim lngFx2bi_2 As Long

                        ' Both directions are added. For example, NewFreq = 4703000 with an
                        ' existing 4701000 gives 4705000 and 4699000.
                        lngFx2bi = 2 * CLng(NewFreq) - CLng(rsysExisting.mvarFreq)
                        lngFx2bi_2 = 2 * CLng(rsysExisting.mvarFreq) - CLng(NewFreq)

                        If testIMDWindow(NewFreq, rsysExisting.mvarFreq, lngFx2bi) Then
                            colIMD3hits.Add(lngFx2bi)
                        End If
                        If testIMDWindow(NewFreq, rsysExisting.mvarFreq, lngFx2bi_2) Then
                            colIMD3hits.Add(lngFx2bi_2)
                        End If
                    End If

                    If Setting.gblnTestIMD5 And rsysExisting.IM5 > 0 Then
                        Dim lngFx3bi As Long
                        Dim lngFx3bi_2 As Long

                        ' For the same pair, the fifth-order products are 4707000 and 4697000.
                        lngFx3bi = 3 * CLng(NewFreq) - 2 * CLng(rsysExisting.mvarFreq)
                        lngFx3bi_2 = 3 * CLng(rsysExisting.mvarFreq) - 2 * CLng(NewFreq)

                        If testIMDWindow(NewFreq, rsysExisting.mvarFreq, lngFx3bi) Then
                            colIMD5hits.Add(lngFx3bi)
                        End If
                        If testIMDWindow(NewFreq, rsysExisting.mvarFreq, lngFx3bi_2) Then
                            colIMD5hits.Add(lngFx3bi_2)
                        End If
                    End If

                    'if existing system has 3rd order TX3 response
                    If (Setting.gblnTestIMD3tx3) And (rsysExisting.IM3tx3 > 0) Then
                        Gen_3TX_3rd_hits(sZone, rsysExisting.mvarFreq, NewFreq) 'use sub to look for all existing MI brought on by adding a system
                        'do not use this sub to generate test freqs or build involving systems will get 3rd order 3TX

                    End If
                End If
            End If


        Next rsysExisting
        'Actually this algorithm is being skewed to be in favor of NEW systems getting allocated.
        'When recalculating, the algorithm should be majority rule, not in favor of the new system being built.
        'I realize with a recalculation a previous allocated system can change with another, this is inheret in all online
        'frequency assignment systems.

        rsysExisting = Nothing
    End Sub

    ''' <summary>
    ''' Order 3 maps to 2 and order 5 maps to 3, giving the products 2*F1 - F2 and 3*F1 - 2*F2.
    ''' </summary>
    Private Function GetBaseCoeff(ByRef Order As Integer) As Integer
        If Order = 3 Then
            Return 2
        ElseIf Order = 5 Then
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Collection.Order selects the coefficient, so it must be 3 or 5 for the products to be
    ''' meaningful.
    ''' </summary>
    Private Sub AddIMDxHitToCollection(ByRef Collection As colIMDHits, ByVal F1 As Long, ByVal F2 As Long)
        'adds a new IMD3rd hit to the collection of existing imds
        Dim coeff As Integer

        ' Equal frequencies produce no intermodulation.
        If F1 = F2 Then Exit Sub
        coeff = GetBaseCoeff(Collection.Order)

        If testIMDWindow(F1, F2) Then
            ' Both directions are added. For example, with coefficient 2, F1 = 4701000 and F2 =
            ' 4703000 give 4699000 and 4705000.
            Collection.Add((coeff * F1) - ((coeff - 1) * F2))
            Collection.Add((coeff * F2) - ((coeff - 1) * F1))
        End If
    End Sub

    ''' <summary>
    ''' This pairs every carrier of each channel with every carrier of each channel, including the
    ''' channel with itself. The cost is the channel count squared, times 3, times up to 6
    ''' additions.
    ''' </summary>
    Private Sub Test_NTSC_against_NTSC_for_IMDx()
        Dim rsysNTSC_1 As New clsNTSC
        Dim sysIMDFreq As Integer
        Dim rsysNTSC_2 As clsNTSC
        Dim lngTestSysFreq As Long
        rsysNTSC_2 = New clsNTSC

        '+ sub purpose: update collection of the imd freqs due to any losses
        'test NTSC vs NTSC freqs in order to develop full list

        'note: If the audio carrier is not transmitted then there is no need to test against color or sound carriers?
        'messy - rsysNTSC_2 replaces rsysNTSC but rsysNTSC is passed by reference - any cleaner way to do this?
        For Each rsysNTSC_2 In NTSC

            'only check the picture portion of each band
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1

            For Each rsysNTSC_1 In NTSC
                'only check the picture portion of each band

                For sysIMDFreq = 1 To 3
                    If sysIMDFreq = 1 Then
                        lngTestSysFreq = rsysNTSC_1.PictureBaseValue
                    ElseIf sysIMDFreq = 2 Then
                        lngTestSysFreq = rsysNTSC_1.ColorBaseValue
                    ElseIf sysIMDFreq = 3 Then
                        lngTestSysFreq = rsysNTSC_1.SoundBaseValue
                    End If
                    If Setting.gblnTestIMD3 Then
                        AddIMDxHitToCollection(colIMD3hits, rsysNTSC_2.PictureBaseValue, lngTestSysFreq)
                        If Setting.gblnTestColor Then
                            AddIMDxHitToCollection(colIMD3hits, rsysNTSC_2.ColorBaseValue, lngTestSysFreq)
                        End If
                        AddIMDxHitToCollection(colIMD3hits, rsysNTSC_2.SoundBaseValue, lngTestSysFreq)
                    End If

                    If Setting.gblnTestIMD5 Then
                        AddIMDxHitToCollection(colIMD5hits, rsysNTSC_2.PictureBaseValue, lngTestSysFreq)
                        If Setting.gblnTestColor Then
                            AddIMDxHitToCollection(colIMD5hits, rsysNTSC_2.ColorBaseValue, lngTestSysFreq)
                        End If
                        AddIMDxHitToCollection(colIMD5hits, rsysNTSC_2.SoundBaseValue, lngTestSysFreq)
                    End If
                Next
            Next rsysNTSC_1
        Next rsysNTSC_2

        rsysNTSC_1 = Nothing
        rsysNTSC_2 = Nothing
    End Sub


    Private Sub Test_NTSC_against_TestFreq_for_IMDX(ByVal SearchSystemFreq As Long)
        'purpose: finds the idm freqs that can be neg impacted from the
        'search freq

        'F1*2-F2, 2F2-F1 , 3F1-2F2, 3F2-2F1
        Dim rsysNTSC As New clsNTSC

        For Each rsysNTSC In NTSC
            With rsysNTSC
                If Setting.gblnTestIMD3 Then
                    'test the picture portion of the band
                    AddIMDxHitToCollection(colIMD3hits, SearchSystemFreq, .PictureBaseValue)
                    'test the color portion of the band
                    If Setting.gblnTestColor Then
                        AddIMDxHitToCollection(colIMD3hits, SearchSystemFreq, .ColorBaseValue)
                    End If
                    'test the sound portion of the band
                    AddIMDxHitToCollection(colIMD3hits, SearchSystemFreq, .SoundBaseValue)

                End If
                If Setting.gblnTestIMD5 Then
                    'test the picture portion of the band
                    AddIMDxHitToCollection(colIMD5hits, SearchSystemFreq, .PictureBaseValue)
                    'test the color portion of the band
                    If Setting.gblnTestColor Then
                        AddIMDxHitToCollection(colIMD5hits, SearchSystemFreq, .ColorBaseValue)
                    End If
                    'test the sound portion of the band
                    AddIMDxHitToCollection(colIMD5hits, SearchSystemFreq, .SoundBaseValue)
                End If
            End With
        Next rsysNTSC
        rsysNTSC = Nothing

    End Sub

    ''' <summary>
    ''' Collection keys are stored unscaled and scaled back here. Both ends of the interval are
    ''' inclusive, so a spacing of 0 matches only an exact product.
    ''' </summary>
    Private Function LookInsideIMDxHits(ByRef IMDxHitsCollection As colIMDHits, ByRef lngTestFreq As Integer, ByRef lngTestIMDSpacing As Integer) As Boolean
        ' Try to find a direct hit for the given value
        For Each Entry In IMDxHitsCollection
            Dim colpair As KeyValuePair(Of Single, clsIMDHits) = CType(Entry, KeyValuePair(Of Single, clsIMDHits))
            Dim ExistingFreq As Integer = CInt(colpair.Key * 10000)
            'dont need to test to see if existing IMDx freqs are within band, b/c this sub used only when IMDx spacing testing a Frequency Range
            If ExistingFreq >= (lngTestFreq - lngTestIMDSpacing) AndAlso ExistingFreq <= (lngTestFreq + lngTestIMDSpacing) Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' This tests whether Coeff*F2 - (Coeff-1)*F3 lands within plus or minus the spacing of F1. For
    ''' example, order 3 with F2 = 4703000 and F3 = 4701000 gives 4705000, which hits F1 = 4705100
    ''' with a spacing of 250. A negative spacing turns the test off.
    ''' </summary>
    Private Function Discrete_TwoTX_IMDxTest(ByRef testIMDx As Boolean, ByVal IMDxOrder As Integer, ByVal F1 As Integer, _
    ByVal F1_IMDxSpacing As Integer, ByVal F1Name As String, ByVal F2 As Integer, ByVal F2Name As String, ByVal F3 As Integer, _
    ByVal F3Name As String) As Boolean

        If F1_IMDxSpacing < 0 Then Return False

        ' Equal source frequencies produce no product, and a victim equal to F2 is a source rather
        ' than a victim.
        If (F2 = F3) Or (F1 = F2) Then Return False

        'calculate the 3rd order IMD result
        Dim Coeff As Integer
        Dim TestFreq As Integer
        Dim strText As String = ""
        Dim Hit As HitListItem

        Coeff = GetBaseCoeff(IMDxOrder)
        If IMDxOrder = 3 Then strText = "3rd"
        If IMDxOrder = 5 Then strText = "  5th"

        'do the math (and round the result)
        TestFreq = CInt((Coeff * F2) - ((Coeff - 1) * F3))
        ' Both branches return True. Collect mode differs only in that it also records the hit in
        ' HitList.
        If (TestFreq >= F1 - F1_IMDxSpacing) And (TestFreq <= F1 + F1_IMDxSpacing) Then
            testIMDx = True 'set testIMDx flag
            If blnApproveFreq Then
                'Add to the HitList
                Hit = New HitListItem
                Hit.Order = IMDxOrder
                Hit.Text = strText & " from " & Format(F2 / 10000, "###.000#") & F2Name.TrimEnd & " & " _
                & Format(F3 / 10000, "###.000#") & F3Name.TrimEnd _
                & " on " & Format(F1 / 10000, "###.000#") & F1Name.TrimEnd
                HitList.Add(Hit)
                Return True
            Else
                Return True
            End If
        End If

        Return False
    End Function

    Private Function Discrete_ThreeTX_IMDxTest(ByRef testIMDx As Boolean, ByVal IMDxOrder As Integer, ByVal F1 As Integer, _
    ByVal F1_IMDxSpacing As Integer, ByVal F1Name As String, ByVal F2 As Integer, ByVal F2Name As String, ByVal F3 As Integer, _
    ByVal F3Name As String, ByVal F4 As Integer, ByVal F4Name As String) As Boolean
        'Tests for three-tone intermod at the center frequency of F1.
        'F2, F3 and F4 are discrete.

        If F1_IMDxSpacing < 0 Then Return False

        'Test for existing values
        If (F2 = F4) Or (F3 = F4) Or (F2 = F3) Then Return False

        Dim TestFreq As Integer
        Dim strText As String = ""
        Dim Hit As HitListItem

        If IMDxOrder = 1 Then strText = "   Triple Beat"
        'do the math (and round the result)
        TestFreq = CInt(F2 + F3 - F4)
        ' The triple beat is F2 + F3 - F4. For example, 4701000 + 4704000 - 4702000 = 4703000.
        If (TestFreq >= F1 - F1_IMDxSpacing) And (TestFreq <= F1 + F1_IMDxSpacing) Then

            testIMDx = True

            If blnApproveFreq Then

                Hit = New HitListItem
                Hit.Order = IMDxOrder
                Hit.Text = strText & " from " & Format(F2 / 10000, "###.000#") & F2Name.TrimEnd & " & " & Format(F3 / 10000, "###.000#") _
                & F3Name.TrimEnd & " & " & Format(F4 / 10000, "###.000#") & F4Name.TrimEnd _
                & " on " & Format(F1 / 10000, "###.000#") & F1Name.TrimEnd
                HitList.Add(Hit)
                Return True
            Else
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' In collect mode this returns False even when a hit was found. The hit is then reported only
    ''' through the ByRef testIMDx flag and HitList, so callers must not rely on the return value
    ''' alone in that mode.
    ''' </summary>
    Private Function Dual_TwoTX_IMDxTest(ByRef testIMDx As Boolean, ByVal IMDxOrder As Integer, ByVal F1 As Integer, _
    ByVal F1_IMDxSpacing As Integer, ByVal F1Name As String, ByVal F2 As Integer, ByVal F2Name As String, ByVal F3 As Integer, _
    ByVal F3Name As String) As Boolean
        'Tests a center frequency for 3rd order IMD against a three-tone system where two freqs
        'are discrete and the third is computed from the other two

        If F1_IMDxSpacing < 0 Then Return False

        ' This checks both orderings, 2*F2 - F3 and 2*F3 - F2 (or 3*F2 - 2*F3 and 3*F3 - 2*F2 for
        ' order 5), against F1 plus or minus the spacing.
        If Discrete_TwoTX_IMDxTest(testIMDx, IMDxOrder, F1, F1_IMDxSpacing, F1Name, F2, F2Name, F3, F3Name) And Not blnApproveFreq Then Return True
        If Discrete_TwoTX_IMDxTest(testIMDx, IMDxOrder, F1, F1_IMDxSpacing, F1Name, F3, F3Name, F2, F2Name) And Not blnApproveFreq Then Return True

        Return False

    End Function

    ''' <summary>
    ''' This checks whether two TV carriers, from TV1 and TV2, combine to land on the candidate,
    ''' using the candidate's own spacings.
    ''' </summary>
    Private Function Test_TV1_and_TV2_on_Candidate(ByRef testIMDx As Boolean, ByVal CandidateFreq As Integer, _
                ByVal CandidateIMD3 As Integer, ByVal CandidateIMD5 As Integer) As Boolean
        Dim F3 As Integer
        Dim F3Name As String = ""
        Dim rsysTV1 As New clsNTSC
        Dim rsysTV2 As clsNTSC
        Dim ChkPBand As Boolean
        'Test TV1 for IMDx from TV2
        For Each rsysTV1 In NTSC

            For Each rsysTV2 In NTSC
                ' F3 cycles through TV2's picture, colour and sound carriers in turn.
                For F3IMDBand = 1 To 3
                    ChkPBand = True
                    If F3IMDBand = 1 Then
                        F3 = rsysTV2.PictureBaseValue
                        F3Name = " (" & rsysTV2.Channel & "P)"
                    ElseIf F3IMDBand = 2 Then
                        F3 = rsysTV2.ColorBaseValue
                        F3Name = " (" & rsysTV2.Channel & "C)"
                        If Setting.gblnTestColor = False Then
                            ChkPBand = False
                        End If
                    ElseIf F3IMDBand = 3 Then
                        F3 = rsysTV2.SoundBaseValue
                        F3Name = " (" & rsysTV2.Channel & "S)"
                    End If

                    If ChkPBand Then
                        If testIMDWindow(CandidateFreq, F3) Then   'test window of F3 from the center of the tx freq, F1

                            'test first key window, that is is F3 - TV1 < window spacing for p, c and s of TV2, TV1 and TX to test freq.
                            If testIMDWindow(CandidateFreq, rsysTV1.PictureBaseValue, F3) Then
                                Dim TV1_Name As String = " (" & rsysTV1.Channel & "P)"

                                'test three tone hit of TV1P (TV1P = candidate center freq) of the form 2F1-F2, i.e. F1 = F2 - (F3 - F2)
                                If Setting.gblnTestIMD3 Then
                                    If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.PictureBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                        Return True
                                    End If
                                End If
                                'IMD5 Dual Test
                                If Setting.gblnTestIMD5 Then
                                    If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.PictureBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                        Return True
                                    End If
                                End If


                            End If
                            'test second key window

                            If Setting.gblnTestColor Then
                                If testIMDWindow(CandidateFreq, rsysTV1.ColorBaseValue, F3) Then
                                    Dim TV1_Name As String = " (" & rsysTV1.Channel & "C)"
                                    If Setting.gblnTestIMD3 Then
                                        If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.ColorBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                            Return True
                                        End If
                                    End If

                                    If Setting.gblnTestIMD5 Then
                                        If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.ColorBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                            Return True
                                        End If
                                    End If
                                End If
                            End If 'TestColor

                            If testIMDWindow(CandidateFreq, rsysTV1.SoundBaseValue, F3) Then
                                Dim TV1_Name As String = " (" & rsysTV1.Channel & "S)"
                                If Setting.gblnTestIMD3 Then
                                    If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.SoundBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                        Return True
                                    End If
                                End If
                                If Setting.gblnTestIMD5 Then
                                    If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.SoundBaseValue, TV1_Name, F3, F3Name) And Not blnApproveFreq Then
                                        Return True
                                    End If
                                End If


                            End If
                        End If
                    End If
                Next
            Next rsysTV2
        Next rsysTV1

        Return False
    End Function

    ''' <summary>
    ''' This checks whether the candidate combined with a TV carrier lands on an existing system,
    ''' within that system's spacing.
    ''' </summary>
    Private Function Test_Candidate_and_TV_on_Existing_Freqs(ByRef testIMDx As Boolean, ByVal CandidateFreq As Integer, ByVal sZone As String) As Boolean
        'Tests candidate for possible center frequency IMD when combined with any
        'pair of TV allocations.

        Dim rsysTV1 As New clsNTSC
        Dim rsysSY1 As clsSystem

        For Each rsysTV1 In NTSC

            For Each rsysSY1 In RFSystems

                ' Pairs are first narrowed by the window to limit the cost of the inner checks.
                If rsysSY1.Zone = sZone AndAlso testIMDWindow(CandidateFreq, rsysSY1.mvarFreq) Then

                    'Possible 3rd order TV1/RFSystem/TestFreq #1
                    If testIMDWindow(CandidateFreq, rsysTV1.PictureBaseValue, rsysSY1.mvarFreq) Then
                        Dim msgName As String = " (" & rsysTV1.Channel & "P)"
                        If Setting.gblnTestIMD3 Then
                            If Dual_TwoTX_IMDxTest(testIMDx, 3, rsysSY1.mvarFreq, CInt(rsysSY1.IM3 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.PictureBaseValue, msgName) And Not blnApproveFreq Then
                                Return True
                            End If
                        End If
                        If Setting.gblnTestIMD5 Then
                            If Dual_TwoTX_IMDxTest(testIMDx, 5, rsysSY1.mvarFreq, CInt(rsysSY1.IM5 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.PictureBaseValue, msgName) And Not blnApproveFreq Then
                                Return True
                            End If
                        End If
                    End If

                    'Possible 3rd order TV1/RFSystem/TestFreq #2

                    If Setting.gblnTestColor Then
                        If testIMDWindow(CandidateFreq, rsysTV1.ColorBaseValue, rsysSY1.mvarFreq) Then
                            Dim msgName As String = " (" & rsysTV1.Channel & "C)"
                            If Setting.gblnTestIMD3 Then
                                If Dual_TwoTX_IMDxTest(testIMDx, 3, rsysSY1.mvarFreq, CInt(rsysSY1.IM3 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.ColorBaseValue, msgName) And Not blnApproveFreq Then
                                    Return True
                                End If
                            End If
                            If Setting.gblnTestIMD5 Then
                                If Dual_TwoTX_IMDxTest(testIMDx, 5, rsysSY1.mvarFreq, CInt(rsysSY1.IM5 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.ColorBaseValue, msgName) And Not blnApproveFreq Then
                                    Return True
                                End If
                            End If

                        End If
                    End If

                    'Possible 3rd order TV1/RFSystem/TestFreq #3

                    If testIMDWindow(CandidateFreq, rsysTV1.SoundBaseValue, rsysSY1.mvarFreq) Then
                        Dim msgName As String = " (" & rsysTV1.Channel & "S)"

                        If Setting.gblnTestIMD3 Then
                            If Dual_TwoTX_IMDxTest(testIMDx, 3, rsysSY1.mvarFreq, CInt(rsysSY1.IM3 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.SoundBaseValue, msgName) And Not blnApproveFreq Then
                                Return True
                            End If
                        End If
                        If Setting.gblnTestIMD5 Then
                            If Dual_TwoTX_IMDxTest(testIMDx, 5, rsysSY1.mvarFreq, CInt(rsysSY1.IM5 * 10000), " (" & rsysSY1.Model & ") " & rsysSY1.sName, CandidateFreq, " Test", rsysTV1.SoundBaseValue, msgName) And Not blnApproveFreq Then
                                Return True
                            End If
                        End If


                    End If

                End If
            Next
        Next
        rsysTV1 = Nothing
        Return False

    End Function

    ''' <summary>
    ''' This checks whether the existing frequency F2 combined with any TV carrier lands on the
    ''' candidate.
    ''' </summary>
    Private Function Test_Existing_and_TV_on_Candidate_Freqs(ByRef testIMDx As Boolean, ByVal CandidateFreq As Integer, _
           ByVal CandidateIMD3 As Integer, ByVal CandidateIMD5 As Integer, ByVal F2 As Integer, ByVal F2Name As String) As Boolean

        Dim rsysTV1 As New clsNTSC
        'Test candidate for IMD3 from existing and NTSC_Band
        For Each rsysTV1 In NTSC
            'There are three bands per NTSC channel

            'Test the picture portion of the band
            If testIMDWindow(CandidateFreq, rsysTV1.PictureBaseValue, F2) Then
                Dim msgName1 As String = " (" & rsysTV1.Channel & "P)"

                If Setting.gblnTestIMD3 Then
                    If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.PictureBaseValue, msgName1, F2, F2Name) And Not blnApproveFreq Then
                        Return True
                    End If
                End If

                If Setting.gblnTestIMD5 Then
                    If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.PictureBaseValue, msgName1, F2, F2Name) And Not blnApproveFreq Then
                        Return True
                    End If
                End If
            End If

            'Test the color portion of the band
            If Setting.gblnTestColor Then
                If testIMDWindow(CandidateFreq, rsysTV1.ColorBaseValue, F2) Then
                    Dim msgName As String = " (" & rsysTV1.Channel & "C)"
                    If Setting.gblnTestIMD3 Then
                        If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.ColorBaseValue, msgName, F2, F2Name) And Not blnApproveFreq Then
                            Return True
                        End If
                    End If
                    If Setting.gblnTestIMD5 Then
                        If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.ColorBaseValue, msgName, F2, F2Name) And Not blnApproveFreq Then
                            Return True
                        End If
                    End If
                End If
            End If

            'Test the sound portion of the band
            If testIMDWindow(CandidateFreq, rsysTV1.SoundBaseValue, F2) Then
                Dim msgName As String = " (" & rsysTV1.Channel & "S)"
                If Setting.gblnTestIMD3 Then
                    If Dual_TwoTX_IMDxTest(testIMDx, 3, CandidateFreq, CandidateIMD3, " Test", rsysTV1.SoundBaseValue, msgName, F2, F2Name) And Not blnApproveFreq Then
                        Return True
                    End If
                End If
                If Setting.gblnTestIMD5 Then
                    If Dual_TwoTX_IMDxTest(testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", rsysTV1.SoundBaseValue, msgName, F2, F2Name) And Not blnApproveFreq Then
                        Return True
                    End If
                End If
            End If

        Next rsysTV1

        rsysTV1 = Nothing
        Return False

    End Function

    'Channel Functions
    Public Function Channel(ByVal x As Single) As String
        'Define channel function that calls a sub based on the parameters set in the 
        'application setings.
        Channel = "-1"
        ' An unknown broadcast type returns "-1", the same value as an out-of-band frequency.
        Select Case Setting.AnalogBroadcastType
            Case clsParameters.Analog_Broadcast_Type.NTSC
                Channel = Channel_Analog_NTSC(x)
            Case clsParameters.Analog_Broadcast_Type.PAL_BG
                Channel = Channel_Analog_PAL_BG(x)
            Case clsParameters.Analog_Broadcast_Type.PAL_Aus
                Channel = Channel_Analog_PAL_Australia(x)
            Case clsParameters.Analog_Broadcast_Type.PAL_NM
                Channel = Channel_Analog_PAL_NM(x)
            Case clsParameters.Analog_Broadcast_Type.PAL_I
                Channel = Channel_Analog_PAL_I(x)
            Case clsParameters.Analog_Broadcast_Type.PAL_DK
                Channel = Channel_Analog_PAL_DK(x)
        End Select
    End Function

    Private Function Channel_Math(ByVal CH_Width As Integer, ByVal CH_Base As Integer, ByVal Freq_Base As Integer, ByVal FreqToTest As Single) As String
        ' The tiny addition to the width puts an exact channel edge into the lower channel. For
        ' example, with width 6 and base 54, a frequency of 60 gives floor(0.99999983) + 2 = 2,
        ' not 3. The Double result is returned as a string.
        Channel_Math = Math.Floor((FreqToTest - Freq_Base) / (CH_Width + 0.000001)) + CH_Base
    End Function

    ' Function for determing TV channel based on a given frequency
    '==============================================================================
    'Purpose: Determines the tv channel for a given frequency input 'x'
    'Date:  15 Feb 2001
    'Arguments:  the frequency value to be queried (passed as a variant)
    'Changes: None
    '==============================================================================
    Private Function Channel_Analog_NTSC(ByVal x As Single) As String

        ' Channels N2-N4 Frequency Bands (54 to 72 Mhz)
        ' Channels N5-N6 Frequency Bands (76 to 88 Mhz)
        ' Channels N7-N13 Frequency Bands (174 to 216 Mhz)
        ' Channels N14-N69 Frequency Bands (470 to 806 Mhz)

        Select Case x
            Case 54 To 72
                Return Channel_Math(NTSC.ChannelSize, 2, 54, x)
            Case 76 To 88
                Return Channel_Math(NTSC.ChannelSize, 5, 76, x)
            Case 174 To 216
                Return Channel_Math(NTSC.ChannelSize, 7, 174, x)
            Case 470 To 806
                Return Channel_Math(NTSC.ChannelSize, 14, 470, x)
            Case Else
                Return "-1"
        End Select
    End Function

    Private Function Channel_Analog_PAL_BG(ByVal x As Single) As String
        ' Channels C2-C4 Frequency Bands (48.25 to 76.25 Mhz)
        ' Channels C5-C6 Frequency Bands (175.25 to 201.25 Mhz)
        ' Channels C21-C69 Frequency Bands (471.25 to 863.25 Mhz)

        Select Case x
            Case 47 To 71
                Return Channel_Math(NTSC.ChannelSize, 2, 47, x)
            Case 174 To 238
                Return Channel_Math(NTSC.ChannelSize, 5, 174, x)
            Case 470 To 862
                Return Channel_Math(NTSC.ChannelSize, 21, 470, x)
            Case Else
                Return "-1"
        End Select

    End Function


    Private Function Channel_Analog_PAL_Australia(ByVal x As Single) As String
        ' Channels A2-A4 Frequency Bands (57.25 to 69.25 Mhz)
        ' Channels A5-A6 Frequency Bands (86.25 to 94.25 Mhz)
        ' Channels A7-A13 Frequency Bands (95.25 to 107.25 Mhz)
        ' Channels A14-A69 Frequency Bands (521.25 to 863.25 Mhz)

        ' frequency bands for these following channels were determined
        ' from the FCC Spectrum Allocation Data from 470 to 2500 Mhz
        ' and are 8 Mhz wide.
        Select Case x
            Case 45 To 52
                Return "0"
            Case 56 To 70
                Return Channel_Math(NTSC.ChannelSize, 1, 56, x)
            Case 85 To 92
                Return "3"
            Case 94 To 108
                Return Channel_Math(NTSC.ChannelSize, 4, 94, x)
            Case 137 To 144
                Return "5A"
            ' Case ranges include both ends and the first matching Case wins. So 202 is handled by
            ' this branch, and 208 returns "9A".
            Case 174 To 202
                Return Channel_Math(NTSC.ChannelSize, 6, 174, x)
            Case 202 To 208
                Return "9A"
            Case 208 To 215
                Return "10 Old"
            Case 216 To 223
                Return "11"
            Case 215 To 222
                Return "11 Old"
            Case 223 To 230
                Return "12"
            Case 520 To 820
                Return Channel_Math(NTSC.ChannelSize, 27, 520, x)
            Case Else
                Return "-1"
        End Select

    End Function

    Private Function Channel_Analog_PAL_NM(ByVal x As Single) As String
        ' Channels M2-M4 Frequency Bands (60 to 78 Mhz)
        ' Channels M5-M6 Frequency Bands (76 to 82 Mhz)
        ' Channels M7-M13 Frequency Bands (174 to 210 Mhz)
        ' Channels M14-M69 Frequency Bands (470 to 800 Mhz)
        Select Case x
            Case 54 To 84
                Return Channel_Math(NTSC.ChannelSize, 2, 54, x)
            Case 174 To 216
                Return Channel_Math(NTSC.ChannelSize, 7, 174, x)
            Case 470 To 806
                Return Channel_Math(NTSC.ChannelSize, 14, 470, x)
            Case Else
                Return "-1"
        End Select

    End Function

    Private Function Channel_Analog_PAL_I(ByVal x As Single) As String
        ' Channels I1-I4 Frequency Bands (47.75 to 79.75 Mhz)
        ' Channels I5-I6 Frequency Bands (183.75 to 215.75 Mhz)
        ' Channels I21-I69 Frequency Bands (Beginning at 474.75 Mhz)

        Select Case x
            Case 174 To 254
                Return Channel_Math(NTSC.ChannelSize, 4, 174, x)
            Case 470 To 798
                Return Channel_Math(NTSC.ChannelSize, 21, 470, x)
            Case Else
                Return "-1"
        End Select

    End Function


    Private Function Channel_Analog_PAL_DK(ByVal x As Single) As String
        'Channels D21-D69 Frequency Bands (Beginning at 471.25 Mhz)
        Select Case x
            Case 470 To 790
                Return Channel_Math(NTSC.ChannelSize, 21, 470, x)
            Case Else
                Return "-1"
        End Select

    End Function


End Module
End Namespace
