' Holds the program's shared state: settings, RF systems, preset models, intermodulation hit
' lists, sweep data, analog and digital TV channel tables, customer details and an undo stack of
' RF system snapshots. At startup, ProcessCommandLine reads one switch letter and a file name into
' DataFileName, and main starts the main form. Store_RFSystems_for_Undo,
' Retrieve_OldRFSystem_from_undo and Clear_Undo_List share the private snapshot list and keep the
' main form's undo menu item enabled only while snapshots exist. FilterForNumeric and
' TVChannelType are stateless helpers apart from reading Setting and the channel tables.
Namespace DRALAVIA
Module basMain

    Public Structure Active_Zone
        Dim StartFreq As Double
        Dim EndFreq As Double
        Dim isVHF As Boolean
    End Structure

    Public Const AuthorCompanyAddress As String = "100 Sample Road STE 1"
    Public Const AuthorCompanyCity As String = "Springfield"
    Public Const AuthorCompanyState As String = "XX"
    Public Const AuthorCompanyZip As String = "00000-0000"
    Public Const AuthorCompanyPhone As String = "(555) 010-0100"

    Public strHelpFileName As String = My.Application.Info.DirectoryPath & "\DRALAVIAHelp.chm"
    Public Setting As New clsParameters
    Public RFSystems As New colSystem
    Public PresetModels As New colModel

    ''' <summary>
    ''' Each hit collection is built for one intermodulation order: two-transmitter third order,
    ''' three-transmitter third order, and two-transmitter fifth order.
    ''' </summary>
    Public colIMD3hits As New colIMDHits(colIMDHits.IMDOrder.TwoTX3rd)
    Public colIMD3tx3hits As New colIMDHits(colIMDHits.IMDOrder.ThreeTX3rd)
    Public colIMD5hits As New colIMDHits(colIMDHits.IMDOrder.TwoTX5th)
    Public colSweepData As New colSweepDataPoints

    ''' <summary>
    ''' This reads Setting.AnalogBroadcastType, so it depends on Setting being declared and created
    ''' above it, because module fields are initialised in textual order.
    ''' </summary>
    Public NTSC As New colNTSC(Setting.AnalogBroadcastType)
    Public DTV As New colDTV
    Public Customer As New clsCustomer
    Public FCCData As New colFCCData
    Public PP As New clsPPlus
    Public MRU As New MRU_Manager

    Public str21 As String = "sq"

    Public Structure udtPresets
        Dim Ch As String
        Dim Freq As Single
    End Structure

    Public FreqPresets() As udtPresets

    ''' <summary>
    ''' Undo stack with the newest snapshot at the end; each store call adds one entry, and the
    ''' shown code sets no size limit.
    ''' </summary>
    Private OldCollections As New List(Of colSystem)

    ''' <summary>
    ''' Returns "P", "O" or "A" for the first matching switch; with no command line or no matching
    ''' letter it returns the default Char. If there is no "/", InStr gives 0, so the first
    ''' character of the command line is tested as the switch.
    ''' </summary>
    Public Function ProcessCommandLine() As Char
        Dim strCommand As String
        Dim intChar As Short

        strCommand = Microsoft.VisualBasic.Interaction.Command()

        ' An empty command line clears the file name and puts a placeholder in the show name.
        If Len(strCommand) = 0 Then
            DataFileName = ""
            Customer.ShowName = "Show Name?"
        Else
            intChar = InStr(strCommand, "/", CompareMethod.Text)

            If UCase(Mid$(strCommand, intChar + 1, 1)) = "P" Then
                ' The filename starts two characters after the switch letter, skipping one
                ' separator, so "/P file.dralavia" gives "file.dralavia".
                DataFileName = Trim(Mid(strCommand, intChar + 3))
                ProcessCommandLine = "P"c
            End If


            If UCase(Mid$(strCommand, intChar + 1, 1)) = "O" Then
                DataFileName = Trim(Mid(strCommand, intChar + 3))
                ProcessCommandLine = "O"c
            End If


            If UCase(Mid$(strCommand, intChar + 1, 1)) = "A" Then
                DataFileName = Trim(Mid(strCommand, intChar + 3))
                ProcessCommandLine = "A"c
            End If

            ' When no switch letter matched, DataFileName keeps whatever value it already had and
            ' the quote trimming is skipped.
            If DataFileName = "" Then Exit Function
            ' This strips the opening and closing quotes of a quoted path.
            DataFileName = DataFileName.Trim(""""c)
        End If

    End Function
    Public Sub main()
        Application.Run(frmMain)
    End Sub

    ''' <summary>
    ''' Callers take this clone before changing RFSystems, so the snapshot keeps the earlier state
    ''' and is not affected by later edits.
    ''' </summary>
    Public Function Store_RFSystems_for_Undo() As colSystem
        Dim Additional_RF As colSystem


        Additional_RF = basMain.RFSystems.Clone

        OldCollections.Add(Additional_RF)

        frmMain.mnuToolRecalculateUndo.Enabled = True

        Return Additional_RF

    End Function

    ''' <summary>
    ''' CountBack is clamped into the range 1 to Count. With 5 snapshots and CountBack 2, it returns
    ''' index 3, then removes indices 4 and 3, leaving 3 snapshots. At least one snapshot must be
    ''' stored, because an empty list leaves index 0 to read.
    ''' </summary>
    Public Function Retrieve_OldRFSystem_from_undo(Optional ByVal CountBack As Integer = 1) As colSystem
        Dim intStep As Integer
        Dim Additional_RF As colSystem

        If CountBack < 1 Then
            CountBack = 1
        End If

        If (OldCollections.Count - CountBack) < 0 Then
            CountBack = OldCollections.Count
        End If

        Additional_RF = OldCollections(OldCollections.Count - CountBack)

        'Remove that last Undo and all before it
        For intStep = 1 To CountBack

            OldCollections.RemoveAt(OldCollections.Count - 1)

        Next

        If OldCollections.Count = 0 Then
            frmMain.mnuToolRecalculateUndo.Enabled = False
        End If

        Return Additional_RF
    End Function

    Public Sub Clear_Undo_List()
        OldCollections.Clear()
        frmMain.mnuToolRecalculateUndo.Enabled = False
    End Sub


    ''' <summary>
    ''' Returns True to reject a key, matching a KeyPress handler's Handled flag, and beeps. Digits,
    ''' backspace, Enter, Tab and the first character of the current culture's decimal separator are
    ''' accepted.
    ''' </summary>
    Public Function FilterForNumeric(ByVal Key As Char) As Boolean

        ' Make sure that they are only typing numbers
        ' Keystroke 48 thru 57 are the numeric keys 0 thru 9.
        ' Keystroke  8 allows for bksps
        ' Also allow enter and tab strokes
        Select Case Key
            Case Chr(8) ' allow the backspace
                FilterForNumeric = False
            Case Chr(13) ' Enter ok
                FilterForNumeric = False
            Case Chr(9) ' tab
                FilterForNumeric = False
            Case "0"c To "9"c 'Ok
                FilterForNumeric = False
            Case CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                FilterForNumeric = False
            Case Else
                FilterForNumeric = True
                Beep()
        End Select

    End Function

    ''' <summary>
    ''' Builds a label from the channel tables. A match in the analog list gives "N " under the NTSC
    ''' setting or "P " otherwise, and a digital match appends "D". A channel in both lists under
    ''' NTSC gives "N D". The HTML form wraps a non-empty label as " &lt;b&gt;…&lt;/b&gt;", and no
    ''' match gives an empty string in both forms.
    ''' </summary>
    Public Function TVChannelType(ByVal TVChannel As String, Optional ByVal HTML_Format As Boolean = False) As String
        ' These new instances are replaced by the loop variables and only give the loops a
        ' declared type.
        Dim NTSC_Channel As New clsNTSC
        Dim DTV_Channel As New clsDTV
        Dim TVChannelStr As String = ""

        For Each NTSC_Channel In NTSC
            If NTSC_Channel.Channel_String = TVChannel Then
                If Setting.AnalogBroadcastType = clsParameters.Analog_Broadcast_Type.NTSC Then
                    TVChannelStr = "N "
                Else
                    TVChannelStr = "P "
                End If

                Exit For
            End If
        Next

        For Each DTV_Channel In DTV
            If DTV_Channel.Channel_string = TVChannel Then
                TVChannelStr = TVChannelStr & "D"
                Exit For
            End If
        Next

        If HTML_Format Then
            If Len(TVChannelStr) > 0 Then
                Return " <b>" & TVChannelStr & "</b>"
            Else
                Return ""
            End If
        Else
            If Len(TVChannelStr) > 0 Then
                Return TVChannelStr
            Else
                Return ""
            End If
        End If
    End Function

End Module
End Namespace
