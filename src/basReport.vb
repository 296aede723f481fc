' Builds HTML reports as files and hands them to the Windows shell to open or print. Each public
' Preview routine calls a generator (CreateReport, ModelDefinition, ListOfModels or
' TV_Channel_Chart). The generator writes a complete page through the VB file-number API and
' returns the path, and the Preview routine then passes that path to OpenDocument. The generators
' share PrintHeaderandStyle for the head and CSS, Standard_Footer for the closing credits, and the
' module-level tempFile collection for file names when the caller gives none. The frequency report
' reads global state such as RFSystems, Customer, PP, FCCData, NTSC and DTV, and picks its body
' sections from a numeric format code, while ItemStatus maps each system's status and range to a
' CSS class declared in the shared style block.
Option Explicit On
Imports System.Globalization
Namespace DRALAVIA
Module basReport

    ''' <summary>
    ''' Number of four-cell groups per row in the full assignment grid of Normal_Report_Body.
    ''' </summary>
    Private Const constCOLUMN_COUNT As Integer = 2
    ''' <summary>
    ''' Cells per row in the frequency-only grid, and the colspan of each assignment heading in the
    ''' full grid.
    ''' </summary>
    Private Const NUM_OF_COLUMNS As Integer = 10
    ''' <summary>
    ''' Hidden apostrophe placed in front of non-empty channel text. It is white and zero-sized, so
    ''' it takes no visible space in the rendered page but is still part of the cell's text.
    ''' </summary>
    Private Const APOSTROPHE As String = "<span style=""color: white; font-size: 0pt;"">'</span>"
    ''' <summary>
    ''' Holds the generated report file names. A generator called with an empty file name first
    ''' deletes this collection's files and then asks it for a new name ending in .html. That name
    ''' is added with keepFile False, so the next Delete removes it.
    ''' </summary>
    Private tempFile As New System.CodeDom.Compiler.TempFileCollection()

    ''' <summary>
    ''' Deletes the files in the collection that were added without the keep flag. The Count check
    ''' skips the call when no report has been generated yet. Each generator calls this just before
    ''' taking a new temporary name, so the previous temporary report is removed before the next one
    ''' is written.
    ''' </summary>
    Public Sub CleanTempFiles()
        If tempFile.Count > 0 Then
            tempFile.Delete()
        End If
    End Sub

    ' DocName = Document to Print or Open
    Friend Function OpenDocument(ByRef DocName As String, Optional ByRef blnPrint As Boolean = False) As Integer
        ' Open doc & rtn instance, <= 32 = FAILED
        Dim hInst As Integer
        Dim strErrString As String
        Dim strAction As String

        ' Len of a non-empty string is non-zero, which VB treats as True. For an empty name
        ' nothing runs and the function returns its default value 0, which lies in the failure
        ' range at or below 32.
        If Len(DocName) Then

            If blnPrint Then
                strAction = "Print"
            Else
                strAction = "Open"
            End If

            ' ShellExecute runs the file's associated verb, Print or Open, with no parameters and
            ' C:\ as the working directory. A result above 32 means success, and 32 or less is an
            ' error code.
            hInst = NativeMethods.ShellExecute(1, strAction, DocName, "", "C:\", 1)

            ' Lets the form process pending window messages right after the shell call, before any
            ' error box is shown.
            System.Windows.Forms.Application.DoEvents()

            ' Only failures reach the message box. On success the function stays silent and just
            ' returns the value.
            If (hInst <= 32) Then
                ' Error occured opening document. Display a message
                Select Case hInst
                    Case 2 'File not found
                        strErrString = "File not found"
                    Case 3 'Path Not Found
                        strErrString = "Path not found"
                    Case 5 'Access Denied
                        strErrString = "Access denied"
                    Case 8 'Out of Memory
                        strErrString = "Out of memory"
                    Case 32 'Dynamic-link library (DLL) Not Found
                        strErrString = "DLL not found"
                    Case 26 'A sharing Violation Occurred
                        strErrString = "A sharing violation occurred"
                    Case 27 'Incomplete or Invalid File Association
                        strErrString = "Incomplete or invalid file association"
                    Case 28 'DDE Time out
                        strErrString = "DDE Time out"
                    Case 29 'DDE Transaction Failed
                        strErrString = "DDE transaction failed"
                    Case 30 'DDE Busy
                        strErrString = "DDE busy"
                    Case 31 'No Association for File Extension
                        strErrString = "No association for file extension"
                    Case 11 'Invalid Exe file or error in exe image
                        strErrString = "Invalid EXE file or error in EXE image"
                    ' Any other code at or below 32 that is not listed above, such as 0 or 4, is
                    ' reported as Unknown error.
                    Case Else
                        strErrString = "Unknown error"
                End Select
                MsgBox(strErrString)
            End If

            ' The raw value is returned even after a message, so a caller can still test it
            ' against 32 itself.
            OpenDocument = hInst

        End If

    End Function

    ''' <summary>
    ''' Writes the coordination report to strFileName, or to a new temporary file when it is empty,
    ''' then opens it or, with blnPrint set, prints it. intPrintFormat selects the body sections
    ''' inside CreateReport, and the default 0 takes its catch-all branch.
    ''' </summary>
    Public Sub PreviewReport(Optional ByRef blnPrint As Boolean = False, Optional ByRef strFileName As String = "", Optional ByVal intPrintFormat As Integer = 0)
        Dim f As String

        ' Generation has to finish, with the file closed, before the shell is asked to open it, so
        ' these two calls must stay in this order.
        f = CreateReport(strFileName, intPrintFormat)
        OpenDocument(f, blnPrint)

    End Sub

    ''' <summary>
    ''' Writes the whole report page and returns the path it wrote to. Because strFileName is ByRef,
    ''' a caller that passed an empty string variable also gets the generated temporary path back in
    ''' that variable.
    ''' </summary>
    Private Function CreateReport(Optional ByRef strFileName As String = "", Optional ByVal intPrintFormat As Integer = 0) As String

        Dim intZoneIndex As Integer
        Dim intHLength As Integer
        Dim Length As Integer
        Dim intFileNum As Integer
        Dim ReportTitle As String
        Dim hndl As Integer

        Dim intLine As Integer
        Dim strTitle As String
        Dim strAddress As String

        Dim strTemp As String = ""

        Dim chrTemp As Char
        Dim strNotes As String = ""
        Dim Model As clsSystem

        ' Only an empty name triggers temp cleanup. A caller-supplied path is written directly and
        ' is not added to tempFile, so CleanTempFiles leaves it alone.
        If Len(strFileName) = 0 Then
            ' No name specified, create one
            CleanTempFiles()
            strFileName = tempFile.AddExtension("html", False)
        End If

        ' The return value is set before any writing, so it is the same path opened for output
        ' below.
        CreateReport = strFileName

        intFileNum = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one. FreeFile supplies a free
        ' file number, which every PrintLine here and in the body routines writes through.
        FileOpen(intFileNum, strFileName, OpenMode.Output)

        ' Print Header and Embedded Style
        ReportTitle = Customer.ShowName & " - DRALAVIA Report (" & My.Forms.frmMain.printPreviewToolStripButton.Text & ")"
        ' The title joins the show name with the text of the main form's print-preview toolbar
        ' button. PrintHeaderandStyle writes html, head and the style block and opens body before
        ' anything else is written.
        PrintHeaderandStyle(intFileNum, ReportTitle)

        ' MainTable wraps all report content in a single cell, and the closing tags written at the
        ' end of this function match this opening.
        PrintLine(intFileNum, "<body><table class=""MainTable""><tr><td>")
        PrintLine(intFileNum, "<p style=""text-align: center""><font size=""3"">" & PP.Reg_Name & "<br /><b>Frequency Coordination Report</b></font>")

        PrintLine(intFileNum, "<br /><br /><font size=""2"">Show Name:</font> <br />")
        PrintLine(intFileNum, "<font style=""font-size: large; text-decoration: underline"">" & Customer.ShowName & "</font>")

        ' Candidate systems are left out of this count, as they are in the Normal and Master
        ' sections.
        PrintLine(intFileNum, "<br />" & RFSystems.NonCandidate_Count & " Frequencies Listed</p>")


        ' Print Contact information
        PrintLine(intFileNum, "<table class=""ContactTable"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr><td width=""110"">Customer:</td>")
        PrintLine(intFileNum, "<td>" & Customer.CompanyName & "</td>")
        PrintLine(intFileNum, "<td align=""right"">" & Customer.PhoneNumber & "</td></tr>")
        ' The fax row is written only when a fax number exists. Its first two cells are blank so
        ' the number lines up in the right-hand column under the phone number.
        If Len(Customer.FaxNumber) > 0 Then
            PrintLine(intFileNum, "<tr><td >&nbsp;</td><td >&nbsp;</td>")
            PrintLine(intFileNum, "<td align=""right"">(fax) " & Customer.FaxNumber & "</td></tr>")
        End If
        PrintLine(intFileNum, "<tr><td width=""110"">Point of Contact:</td>")
        PrintLine(intFileNum, "<td>" & Customer.ContactName & "</td>")
        PrintLine(intFileNum, "<td align=""right"">" & Customer.EmailAddress & "</td></tr>")

        strNotes = Customer.ShowNotes

        ' Converts the notes to HTML line breaks one character at a time: CR becomes <br />, LF is
        ' dropped, and every other character is copied unchanged. So A, CR, LF, B becomes A<br />B
        ' and a lone CR also breaks the line, but text separated only by LF runs together.
        For intLine = 1 To Len(strNotes)
            chrTemp = CChar(Mid(strNotes, intLine, 1))
            If chrTemp = vbCr Or chrTemp = vbLf Then
                If chrTemp = vbCr Then
                    strTemp = strTemp & "<br />"
                End If
            Else
                strTemp = strTemp & chrTemp
            End If
        Next

        ' colspan 2 lets the notes use both the name and contact columns of the three-column
        ' contact table.
        PrintLine(intFileNum, "<tr><td width=""110"" valign=""top"">Show Notes: </td><td colspan=""2"">" & strTemp & "</td></tr>")
        PrintLine(intFileNum, "</table>")

        ' City of the base location, if known
        Dim sTemp As String
        sTemp = ""
        ' The Base entry of FCCData carries the location. When the collection is empty, sTemp
        ' stays blank and the heading reads TV Channels:. With a base city of Town, it reads TV
        ' Channels (Town):.
        If FCCData.Count > 0 Then
            sTemp = String.Format(" ({0})", FCCData("Base").City)
        End If

        PrintLine(intFileNum, "<p>TV Channels" & String.Format("{0}:", sTemp))

        ' NTSC and DTV each supply a preformatted channel string, printed one per line.
        PrintLine(intFileNum, "<br />" & NTSC.Ch_String)
        PrintLine(intFileNum, "<br />" & DTV.Ch_String)
        PrintLine(intFileNum, "</p>")


        ' Format codes: 1 gives the full zone grid, and 2 gives only the frequency table of
        ' Master_Report_Body. 3 gives that table followed by the full grid, and 10 gives the Telex
        ' layout. Any other value, including the default 0, gives the frequency table, the full
        ' grid and the FCC station list. Case 1 relies on the default blnFreqOnly of False, so it
        ' prints the same grid as the second call in case 3.
        Select Case intPrintFormat
            Case 1  ' Normal
                Normal_Report_Body(intFileNum)
            Case 2  'Frequency Only
                Master_Report_Body(intFileNum)
            Case 3  'Master Frequency
                Master_Report_Body(intFileNum)
                PrintLine(intFileNum, "<p />")
                Normal_Report_Body(intFileNum, blnFreqOnly:=False)
            Case 10 ' Telex FMR1 Sheet
                Telex_FMR1_Body(intFileNum)
            Case Else   ' Unknown.  Default to include Normal and FCC sheets
                Master_Report_Body(intFileNum)
                PrintLine(intFileNum, "<p />")
                Normal_Report_Body(intFileNum, blnFreqOnly:=False)
                PrintLine(intFileNum, "<p />")
                ' FCC_Report_Body writes nothing when FCCData is empty, so without station data
                ' this branch ends after the grid.
                FCC_Report_Body(intFileNum)
        End Select

        PrintLine(intFileNum, "<hr /><p style=""text-align: center""><em>This report was prepared by:</em></p>")

        ' Format the address into a single line
        strAddress = PP.reg_Address1 & ", " & PP.reg_Address3
        ' Address1 and Address3 are joined with a comma. Trimming spaces and then trailing commas
        ' drops the separator when Address3 is blank, so 12 Main St joined with an empty Address3
        ' gives 12 Main St rather than 12 Main St,.
        strAddress = strAddress.Trim
        strAddress = strAddress.TrimEnd(","c)

        PrintLine(intFileNum, "<p style=""text-align: center"" ""font-size=medium""><b>" & PP.Reg_Name & "<br />" & strAddress & "<br />" & PP.Reg_Phone1 & "</b></p>")

        'Print Standard Footer
        PrintLine(intFileNum, Standard_Footer)

        ' Closes the MainTable cell, row and table opened after the header, then body and html.
        PrintLine(intFileNum, "</td></tr></table></body></html>")
        ' FileClose with no arguments closes all files opened with FileOpen, including intFileNum.
        ' That writes the report out to disk before PreviewReport hands the path to the shell.
        FileClose()
    End Function

    ''' <summary>
    ''' Prints one section per zone from RFSystems.Zone_List. With blnFreqOnly, each zone becomes a
    ''' plain grid of frequencies. Otherwise each assignment in the zone gets its own table of
    ''' model, name, channel and frequency groups, two groups per row. Candidate systems are skipped
    ''' in both layouts, and the section ends with the colour legend for the classes ItemStatus
    ''' assigns.
    ''' </summary>
    Private Sub Normal_Report_Body(intFileNum As Integer, Optional ByVal blnFreqOnly As Boolean = False)

        Dim intZoneIndex As Integer
        Dim Length As Integer
        Dim ReportTitle As String

        Dim intLine As Integer
        Dim intColCount As Integer

        Dim Zone_List As New ArrayList
        Dim LineList As New ArrayList

        Dim strName As String
        Dim strChan As String

        Dim Model As clsSystem

        ' Zone names are compared as strings with Model.Zone below, so the rows for each zone are
        ' picked by exact text match.
        Zone_List = RFSystems.Zone_List

        ' Display List of Possible Assignments sorted by Zone
        For intZoneIndex = 0 To Zone_List.Count - 1
            PrintLine(intFileNum, "<p style=""font-size: large; text-decoration: underline"">Zone: " & Zone_List(intZoneIndex).ToString & "</p>")

            If blnFreqOnly Then
                ' Print Frequencies only
                PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr>")

                ' Length counts only the frequencies printed for this zone and is reset per zone,
                ' so a row break follows every NUM_OF_COLUMNS printed cells. For example, 23
                ' frequencies give rows of 10, 10 and 3.
                Length = 0
                For Each Model In RFSystems
                    If Not Model.Candidate Then
                        If Model.Zone = Zone_List(intZoneIndex).ToString Then
                            Length += 1
                            ' Each cell is a tenth of the width to match NUM_OF_COLUMNS. The
                            ' format keeps three decimals and adds up to two more, so 540.5 prints
                            ' as 540.500 and 540.12345 as 540.12345. A value below 1 has no
                            ' leading digit because # is optional.
                            PrintLine(intFileNum, "<td align=""right"" width=""" & CStr(10) & "%"">" & Format(Model.Freq, "###.000##") & "</td>")
                            If Length Mod NUM_OF_COLUMNS = 0 Then
                                PrintLine(intFileNum, "</tr><tr>")

                            End If
                        End If
                    End If
                Next

                PrintLine(intFileNum, "</tr></table>")

            Else
                ' Print full report of Model and Range, Name, Channel and Frequency

                LineList = RFSystems.Assignment_List(Zone_List(intZoneIndex).ToString)

                ' LineList holds the assignment names for this zone. For each one the whole
                ' RFSystems collection is scanned again, so every model is visited once per
                ' assignment and printed only under its own assignment.
                For intLine = 0 To LineList.Count - 1
                    ' blnFirstCol has an initializer and so resets to False for each assignment,
                    ' which makes the table header print once per assignment. intColNumber has
                    ' none and keeps its last value between passes until it is set to 1 with the
                    ' header.
                    Dim blnFirstCol As Boolean = False
                    Dim intColNumber As Integer
                    For Each Model In RFSystems
                        If Not Model.Candidate Then
                            If Model.Zone = Zone_List(intZoneIndex).ToString Then
                                ' The table opens at the first non-candidate model in the zone,
                                ' even if that model belongs to another assignment, so the header
                                ' comes before any matching cells.
                                If Not blnFirstCol Then
                                    PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr>")
                                    PrintLine(intFileNum, "<th colspan=""" & CStr(NUM_OF_COLUMNS) & """>" & LineList(intLine).ToString & "</th></tr><tr>")
                                    blnFirstCol = True
                                    intColNumber = 1
                                End If
                                ' A matching model writes a group of four cells. Each cell carries
                                ' the class string from ItemStatus, so status and range
                                ' highlighting cover the whole group.
                                If Model.Assignment = LineList(intLine).ToString Then
                                    PrintLine(intFileNum, "<td " & ItemStatus(Model) & ">" & Model.Model_and_Range_Text & "</td>")
                                    PrintLine(intFileNum, "<td " & ItemStatus(Model) & ">" & Model.sName & "</td>")

                                    ' Non-empty channel text gets the hidden apostrophe span in
                                    ' front. An empty channel gets nothing, so a blank cell stays
                                    ' blank.
                                    If Len(Model.Channel) > 0 Then
                                        strChan = APOSTROPHE
                                    Else
                                        strChan = ""
                                    End If
                                    PrintLine(intFileNum, "<td " & ItemStatus(Model) & ">" & strChan & Model.Channel & "</td>")
                                    PrintLine(intFileNum, "<td " & ItemStatus(Model) & "align=""right"" width=""50""><b>" & Format(Model.Freq, "###.000##") & "</b></td>")
                                    ' intColNumber counts groups in the current row. At
                                    ' constCOLUMN_COUNT (2) the row closes and a new one opens,
                                    ' and below that count a divider cell separates this group
                                    ' from the next.
                                    If intColNumber = constCOLUMN_COUNT Then
                                        intColNumber = 1
                                        PrintLine(intFileNum, "</tr><tr>")
                                    Else
                                        intColNumber += 1
                                        PrintLine(intFileNum, "<td class=""CellDivider"">&nbsp;</td>")
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' Runs only when the last row is partly filled. Each pass adds an empty
                    ' four-cell group and raises intColNumber until it passes constCOLUMN_COUNT.
                    If intColNumber > 1 Then
                        ' With three matching models, the first leaves intColNumber at 2 after a
                        ' divider. The second reaches 2, starts a new row and resets it to 1, and
                        ' the third moves it back to 2. The loop then runs once, adding one blank
                        ' group and leaving intColNumber at 3.
                        Do While intColNumber <= constCOLUMN_COUNT
                            intColNumber += 1
                            PrintLine(intFileNum, "<td></td><td></td><td></td><td class=""CellDivider"">&nbsp;</td>")
                        Loop
                    End If
                    ' Each assignment's table is closed separately and followed by a line break.
                    PrintLine(intFileNum, "</tr></table><br />")
                Next
            End If
        Next
        ' The same legend text also closes the Master and Telex sections.
        PrintLine(intFileNum, "<span style=""font-size: 8pt"">Items printed in <span class=""No-Coord"">Red, Strike Through</span> font are NOT Coordinated.  Items printed in <span class=""ChangedCoord"">Dark Yellow Italics</span> have new frequencies.</span><br />")

    End Sub

    ''' <summary>
    ''' Lists the TV stations stored in FCCData around the base location. The Base entry supplies
    ''' the heading, link, update date and coordinates. Every other entry becomes one row, sorted by
    ''' distance, then channel, then status.
    ''' </summary>
    Private Sub FCC_Report_Body(intFileNum As Integer)
        ' Without FCC data there is no Base entry to read, so the section is left out entirely.
        If (FCCData.Count = 0) Then
            Return
        End If

        Dim cData = FCCData("Base")

        PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr>")
        ' The city is linked to the base entry's URL, written as originally given.
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""10"" align=""center"">TV Stations Located Near: <b><a href=""" & cData.URL.OriginalString & """>" & cData.City & "</a></b></td></tr>")
        PrintLine(intFileNum, "<tr>")

        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""4"" align=""left"">FCC Data updated: <b>" & cData.FAC_Status_Date & "</b></td>")
        ' Coordinates print with up to six optional decimals, so 12.5 prints as 12.5.
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""2"" align=""left"">Latitude: <b>" & Format(cData.Latitude, "###.######") & "</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""2"" align=""left"">Longitude: <b>" & Format(cData.Longitude, "###.######") & "</b></td>")
        ' The base entry is counted in FCCData but not listed, hence Count - 1. With the base plus
        ' 12 stations the header reads 12 Entries Listed.
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""2"" align=""right""><b>" & CStr(FCCData.Count - 1) & "</b> Entries Listed</td>")
        PrintLine(intFileNum, "</tr>")

        PrintLine(intFileNum, "<tr>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Distance</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""center""><b>Type</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""center""><b>Channel</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Status</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>State</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>City</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Call Sign</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""right""><b>ERP Kw</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""right""><b>Status Date</b></td>")
        ' The tenth column is left blank in the header and in every row, keeping ten columns to
        ' match the colspan of 10 above.
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""right""><b> </b></td>")
        PrintLine(intFileNum, "</tr>")

        ' Now get the sorted list for display
        Dim sortedFCCList = From fcc In FCCData.ToList
                            Order By fcc.Distance, fcc.Channel, fcc.TV_Dom_Status
                            Select fcc

        ' The query is evaluated here over FCCData.ToList. The For Each reuses the cData variable,
        ' so after the loop it no longer refers to the base entry.
        For Each cData In sortedFCCList
            ' The base entry is recognised by its ServiceType and skipped wherever the sort placed
            ' it.
            If cData.ServiceType <> "Base" Then
                PrintLine(intFileNum, "<tr>")
                ' The distance is linked to the station's own URL. The format ##.0 always shows
                ' one decimal, so 12.34 gives 12.3, and a distance below 1 has no leading zero
                ' (0.4 gives .4).
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""right""><a href=""" & cData.URL.OriginalString & """>" & Format(cData.Distance, "##.0") & " " & cData.Distance_Unit_of_Measure & "</a></td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""center"">" & cData.VSD_Service & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""center""><b>" & CStr(cData.Channel) & "</b></td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & cData.TV_Dom_Status & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & cData.State & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & cData.City & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & cData.Call_Sign & "</td>")
                ' ERP shows two decimals with at least one leading digit, so 0.5 gives 0.50 Kw.
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""right"">" & Format(cData.ERP, "#0.00") & " Kw</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""right"">" & cData.FAC_Status_Date & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""right"">" & "" & "</td>")
                PrintLine(intFileNum, "</tr>")
            End If
        Next
        PrintLine(intFileNum, "</table><br />")
    End Sub

    ''' <summary>
    ''' Writes one table row per non-candidate system, in the order RFSystems enumerates them. Each
    ''' row holds name, model, frequency, channel, zone, assignment and the TV channel the frequency
    ''' falls in.
    ''' </summary>
    Private Sub Master_Report_Body(intFileNum As Integer)

        Dim intLine As Integer
        Dim strTemp As String
        Dim strChan As String
        Dim strChanNum As String
        Dim strChanType As String
        Dim Model As clsSystem

        ' An empty collection writes nothing, not even the heading or the legend.
        If RFSystems.Count = 0 Then Return


        ' Display List of Possible Assignments sorted by Frequency
        PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' colspan=""7"" align=""center""><b>Sorted By Frequency</b></td></tr>")
        PrintLine(intFileNum, "<tr>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Name</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Model</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""center""><b>Frequency</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Channel</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Zone</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Assignment</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>TV Ch</b></td>")
        PrintLine(intFileNum, "</tr>")

        For Each Model In RFSystems
            If Not Model.Candidate Then
                PrintLine(intFileNum, "<tr>")
                ' ItemStatus supplies the class attribute, and the style attribute follows it in
                ' the same tag.
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & Model.sName & "</td>")
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & Model.Model_and_Range_Text & "</td>")
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""center""><b>" & Format(Model.Freq, "###.000##") & "</b></td>")
                If Len(Model.Channel) > 0 Then
                    strChan = APOSTROPHE
                Else
                    strChan = ""
                End If
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & strChan & Model.Channel & "</td>")
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & Model.Zone & "</td>")
                PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & Model.Assignment & "</td>")

                ' Channel maps a frequency to a TV channel string, with -1 meaning the frequency
                ' lies in no channel. TVChannelType gives the text appended after the channel
                ' number.
                strChanNum = Channel(Model.Freq)
                strChanType = TVChannelType(strChanNum, True)
                If strChanNum = "-1" Then   ' No TV Channel
                    ' A frequency outside every channel gets a blank cell with no status styling.
                    PrintLine(intFileNum, "<td>&nbsp &nbsp</td>")
                Else
                    PrintLine(intFileNum, "<td " & ItemStatus(Model) & "style=""font-size: 10pt;"" align=""left"">" & strChanNum & strChanType & "</td>")
                End If
                PrintLine(intFileNum, "</tr>")
            End If
        Next

        PrintLine(intFileNum, "</table>")
        PrintLine(intFileNum, "<span style=""font-size: 8pt"">Items printed in <span class=""No-Coord"">Red, Strike Through</span> font are NOT Coordinated.  Items printed in <span class=""ChangedCoord"">Dark Yellow Italics</span> have new frequencies.</span><br />")

    End Sub

    ''' <summary>
    ''' Writes one block per zone with two copies of the zone's assignment table side by side in an
    ''' outer table. The left copy is printed row by row as it is built. The same frequency cells
    ''' are also appended to ModelHead, which is printed into the right-hand cell once the zone is
    ''' complete. Systems are selected by zone and assignment without testing Candidate.
    ''' </summary>
    Private Sub Telex_FMR1_Body(intFileNum As Integer)

        Dim intZoneIndex As Integer
        Dim intHLength As Integer
        Dim ReportTitle As String

        Dim intX As Integer
        Dim intAssignIndex As Integer
        Dim intColCount As Integer

        Dim Zone_List As New ArrayList
        Dim IMList As String = ""

        Dim ModelDef As String
        Dim ModelHead As String
        Dim AssignList As New ArrayList
        Dim Descriptor As Integer
        Dim SingleLine As clsSystem

        Dim Model As clsSystem

        ' Display List of Possible Assignments sorted by Zone

        Descriptor = 2
        ModelHead = ""
        ModelDef = ""

        Zone_List = RFSystems.Zone_List
        For intZoneIndex = 0 To Zone_List.Count - 1
            PrintLine(intFileNum, "<p style=""font-size: large; text-decoration: underline"">Zone: " & Zone_List(intZoneIndex).ToString & "</p>")

            ' The outer table has three cells: the live copy, a 50-pixel spacer and the ModelHead
            ' copy.
            PrintLine(intFileNum, "<table  border=""0"" cellpadding=""0"" cellspacing=""0""><tr><td align=""center"">")
            AssignList = RFSystems.Assignment_List(Zone_List(intZoneIndex).ToString)

            ModelDef = "<table class=""Assignment"" border=""0"" cellpadding=""0"" cellspacing=""0"">"
            PrintLine(intFileNum, ModelDef)
            ' ModelHead starts with the same opening table tag as the live copy and grows through
            ' the assignment loop.
            ModelHead = ModelDef
            For intAssignIndex = 0 To AssignList.Count - 1

                ' Sort by Assignment and then Frequency
                Dim MySystem = From System In RFSystems.ToList
                               Where System.Zone = Zone_List(intZoneIndex).ToString And
                                       System.Assignment = AssignList(intAssignIndex).ToString
                               Order By System.Assignment, System.Freq
                               Select System

                ' Each assignment row starts with its label cell. The query above filters
                ' RFSystems to this zone and assignment, and since every result shares the
                ' assignment, the order is by frequency alone.
                PrintLine(intFileNum, "<tr><td align=""left"" width=""30"">" & AssignList(intAssignIndex).ToString & "</td>")

                ' Each frequency cell goes to both copies, while the label and range cells go only
                ' to the live copy.
                For Each SingleLine In MySystem
                    ModelDef = "<td " & ItemStatus(SingleLine) & "align=""right"" width=""50""><b>" & Format(SingleLine.Freq, "###.000##") & "</b></td>"
                    ModelHead &= ModelDef
                    PrintLine(intFileNum, ModelDef)
                    ' IMList joins the Range text of every system in the row with no separator. It
                    ' is printed as the last cell and then cleared for the next assignment.
                    IMList &= SingleLine.Range

                Next
                PrintLine(intFileNum, "<td align=""right"" width=""30"">" & IMList & "</td>")
                IMList = ""

                ' Only the ModelHead copy gets an explicit row break between assignments.
                ModelHead &= "</tr><tr>"
            Next

            ' Closes the live table and its cell, adds the spacer cell and opens the cell for the
            ' copy.
            PrintLine(intFileNum, "</tr></table></td><td width=""50"">&nbsp;</td><td align=""center"">")

            ' ModelHead is reassigned from the opening tag for each zone, so the copy holds only
            ' this zone's rows.
            PrintLine(intFileNum, ModelHead)
            PrintLine(intFileNum, "</tr></table>")
            PrintLine(intFileNum, "</td></tr></table><br />")
        Next
        PrintLine(intFileNum, "<span style=""font-size: 8pt"">Items printed in <span class=""No-Coord"">Red, Strike Through</span> font are NOT Coordinated.  Items printed in <span class=""ChangedCoord"">Dark Yellow Italics</span> have new frequencies.</span><br />")

    End Sub

    ''' <summary>
    ''' Writes the opening html and head, sets the page title, declares ISO-8859-1 and embeds the
    ''' CSS classes the report bodies use. It ends by opening body, so callers write content
    ''' directly after it.
    ''' </summary>
    Private Sub PrintHeaderandStyle(intFileNum As Integer, Title As String)
        'Print HTML Header

        PrintLine(intFileNum, "<html xmlns=""http://www.w3.org/1999/xhtml""><head><title>" & Title & "</title>")
        PrintLine(intFileNum, "<meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"" />")

        PrintLine(intFileNum, "<style type=""text/css""><!--")
        PrintLine(intFileNum, "body {font-family: ""Times New Roman"", Times, serif; font-size: 10pt;height: 10in; width: 7.5in; color: #000000; background-color: #FFFFFF;}")
        PrintLine(intFileNum, ".MainTable {font-family: ""Times New Roman"", Times, serif; font-size: 10pt;vertical-align: top; width: 640;}")
        PrintLine(intFileNum, ".ContactTable {font-family: ""Times New Roman"", Times, serif; font-size: 10pt;vertical-align: top; width: 640;}")
        PrintLine(intFileNum, ".Footer {vertical-align: bottom; width: 640;font-family: ""Times New Roman"", Times, serif; font-size: 9pt;height: 10in; width: 7.5in; color: #000000; background-color: #FFFFFF;}")
        PrintLine(intFileNum, ".CellDivider {border:none;border-right:solid windowtext 1.0pt;padding:0in 0pt 0in 0pt;width: 3;}")
        PrintLine(intFileNum, ".Assignment {font-family: ""Times New Roman"", Times, serif; font-size: 9pt; font-style: normal; border: 1pt black solid;}")
        PrintLine(intFileNum, "th {font-family: ""Times New Roman"", Times, serif; font-size: 9pt; font-style:normal; font-weight:bold; border: 1pt black solid; color: #FFFFFF; background-color: #000000;}")
        ' No-Coord and ChangedCoord match ItemStatus status values 2 and 1, and OutOfRange matches
        ' its range override.
        PrintLine(intFileNum, ".No-Coord {color: red; text-decoration: line-through;}")
        PrintLine(intFileNum, ".ChangedCoord {color: darkgoldenrod; font-style: italic;}")
        PrintLine(intFileNum, ".Nothing {color: black;}")
        PrintLine(intFileNum, ".OutOfRange {background-color: orange; text-decoration: underline;}")
        PrintLine(intFileNum, "--></style></head><body>")

    End Sub

    Private Function Standard_Footer() As String

        Dim Footer As String
        Dim strEdition As String

        ' Which edition?
        If PP.IsDemo Then
            strEdition = "Demo Edition"
        Else
            ' Releases are either Professional or Basic
            If PP.IsProfessional Then
                strEdition = "Professional Edition"
            Else
                strEdition = "Basic Edition"
            End If
        End If

        ' The named formats Long Date and Short Time follow the system's regional settings.
        Footer = "<hr /><font size=""2"">Date: " & Format(Now, "Long Date") & " - " & Format(Now, "Short Time") & "<br />" &
        "Created with the: Intermodulation Analysis System v" & My.Application.Info.Version.ToString & " - " & strEdition & "<br />" &
        "&copy; Copyright <a href=""http://www.samplevendor.example"">Sample Vendor Co</a>, All Rights Reserved, " &
        Format(Now(), "yyyy") & "</font>"

        Standard_Footer = Footer

    End Function

    ''' <summary>
    ''' Returns a complete class attribute for a table cell. Status 1 gives ChangedCoord, 2 gives
    ''' No-Coord, and any other value gives nothing. A frequency outside the system's limits
    ''' replaces that with OutOfRange, so an out-of-range system shows the orange highlight whatever
    ''' its status.
    ''' </summary>
    Private Function ItemStatus(System As clsSystem) As String
        ' Change color of entry based on Changed or Not Coordinated Status
        ' Highlight if out of range

        Dim strResult As String

        Select Case System.Status
            Case 1
                strResult = "class=""ChangedCoord"""
            Case 2
                strResult = "class=""No-Coord"""
            Case Else
                strResult = "class=""nothing"""
        End Select

        ' Check if in range.  If not, override coloring with OutOfRange class.

        If System.LowerRangeLimit <> 0 And
         System.UpperRangeLimit <> 0 Then

            ' The range check runs only when both limits are non-zero, so a limit of 0 turns it
            ' off. With limits 470 and 608, a frequency of 612 or 469 is flagged, while 470 and
            ' 608 themselves count as in range.
            If System.Freq < System.LowerRangeLimit Or
             System.Freq > System.UpperRangeLimit Then
                strResult = "class=""OutOfRange"""
            End If
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Writes the definition page for one model, then opens or prints it through the shell like the
    ''' other preview routines.
    ''' </summary>
    Public Sub PreviewModelDefinition(Model As clsSystem, Optional ByRef blnPrint As Boolean = False, Optional ByRef strFileName As String = "")
        Dim f As String

        f = ModelDefinition(Model, strFileName)
        OpenDocument(f, blnPrint)
    End Sub

    ''' <summary>
    ''' Writes a page describing one model: its identity and limits, edition and preset count, the
    ''' intermodulation and spacing values, and a table of its presets with any matching TV channel.
    ''' Returns the path written, which is also stored back into strFileName when that was empty.
    ''' </summary>
    Public Function ModelDefinition(Model As clsSystem, Optional ByRef strFileName As String = "") As String

        Dim intFileNum As Integer
        Dim Title As String
        Dim EditionName As String
        Dim i As Short
        Dim IMList As String = ""
        Dim Channel As String
        Dim FreqString As String
        Dim ColorText As String
        Dim EditionText As String
        Dim Prebuilt As String

        If Len(strFileName) = 0 Then
            ' No name specified, create one
            CleanTempFiles()
            strFileName = tempFile.AddExtension("html", False)
        End If

        ModelDefinition = strFileName

        intFileNum = FreeFile()
        FileOpen(intFileNum, strFileName, OpenMode.Output)


        Title = "DRALAVIA Model Definition for: " & Model.Model_and_Range_Text

        PrintHeaderandStyle(intFileNum, Title)

        PrintLine(intFileNum, "<b><h1>Model Parameters</h1></b><p />")
        PrintLine(intFileNum, "<b>" & Model.Model_and_Range_Text & "</b><p />")
        PrintLine(intFileNum, "Manufacturer: <em>" & Model.Make & "</em><br />")
        PrintLine(intFileNum, "Model: <em>" & Model.Model & "</em><br />")
        PrintLine(intFileNum, "Range: <em>" & Model.Range & "</em><p />")
        ' ToKnownColor returns 0 for a colour that is not one of the named colours. That 0 prints
        ' as the text 0, so it is shown as blank instead.
        ColorText = Model.Color.ToKnownColor().ToString()
        If ColorText = "0" Then ColorText = ""
        PrintLine(intFileNum, "Model Color: <em>" & ColorText & "</em><br />")
        PrintLine(intFileNum, "Lower Range Limit: <em>" & Format(Model.LowerRangeLimit, "###.000##") & " MHz</em><br />")
        PrintLine(intFileNum, "Upper Range Limit: <em>" & Format(Model.UpperRangeLimit, "###.000##") & " MHz</em><br />")

        If Model.Basic_Edition = False Then
            EditionText = "Professional"
        Else
            EditionText = "Basic"
        End If

        PrintLine(intFileNum, "Model Edition: <em>" & EditionText & "</em><br />")
        PrintLine(intFileNum, "Preset Frequency Count: <em>" & Model.PresetCount & "</em><br />")

        If Model.IsPrebuilt Then
            Prebuilt = "Prebuilt"
        Else
            Prebuilt = "User Defined"
        End If

        PrintLine(intFileNum, "Prebuilt or User Defined? <em>" & Prebuilt & "</em><br />")
        PrintLine(intFileNum, "Model Identifier (GUID) <em>" & Model.Guid.ToString() & "</em><br />")
        PrintLine(intFileNum, "<p />")

        ' Each spacing value is treated as MHz. Below 1 it is multiplied by 1000 and shown as KHz,
        ' so 0.0125 gives 12.5 KHz. From 1 up it is shown in MHz with at least three decimals, so
        ' 1.5 gives 1.500 MHz. The same rule repeats for IM3tx3, IM5, IM7, Bandwidth and FreqStep.
        If Model.IM3 < 1 Then
            FreqString = Format(Model.IM3 * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.IM3, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "IMD 3 Spacing: <em>" & FreqString & "</em><br />")

        If Model.IM3tx3 < 1 Then
            FreqString = Format(Model.IM3tx3 * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.IM3tx3, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "3 TX IMD 3 Spacing: <em>" & FreqString & "</em><br />")

        If Model.IM5 < 1 Then
            FreqString = Format(Model.IM5 * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.IM5, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "IMD 5 Spacing: <em>" & FreqString & "</em><br />")

        If Model.IM7 < 1 Then
            FreqString = Format(Model.IM7 * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.IM7, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "IMD 7 Spacing: <em>" & FreqString & "</em><br />")

        If Model.Bandwidth < 1 Then
            FreqString = Format(Model.Bandwidth * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.Bandwidth, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "Channel Spacing: <em>" & FreqString & "</em><br />")

        If Model.FreqStep < 1 Then
            FreqString = Format(Model.FreqStep * 1000, "##.##") & " KHz"
        Else
            FreqString = Format(Model.FreqStep, "###.000##") & " MHz"
        End If

        PrintLine(intFileNum, "PLL Divisor (Channel Increment): <em>" & FreqString & "</em><br />")
        PrintLine(intFileNum, "<p />")

        ' List of preset values, Freq & Channel

        PrintLine(intFileNum, "<table class=""Assignment"" width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")

        PrintLine(intFileNum, "<tr>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Frequency</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Channel</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""center""><b>TV Channel</b></td>")
        PrintLine(intFileNum, "</tr>")

        ' Presets are read through the model's default indexer from 1 to PresetCount. A
        ' PresetCount of 0 leaves the table with only its header row.
        For i = 1 To Model.PresetCount
            PrintLine(intFileNum, "<tr>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Format(Model(i), "###.000##") & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.PresetChannel(i) & "</td>")

            ' The module name is written out because the local String named Channel hides
            ' basCalculations.Channel inside this function. A result of -1 means no TV channel and
            ' gives an empty cell.
            Channel = basCalculations.Channel(Model(i))
            If Channel = "-1" Then
                Channel = ""
            Else
                Channel = "TV Ch " & Channel
            End If
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Channel & "</td>")
            PrintLine(intFileNum, "</tr>")
        Next

        PrintLine(intFileNum, "</table><br />")

        'Print Standard Footer
        PrintLine(intFileNum, Standard_Footer)

        PrintLine(intFileNum, "</body></html>")
        FileClose()


    End Function

    ''' <summary>
    ''' Writes the model list to the given or a temporary file, then opens or prints it.
    ''' </summary>
    Public Sub PreviewListOfModels(Optional ByRef blnPrint As Boolean = False, Optional ByRef strFileName As String = "")
        Dim f As String

        f = ListOfModels(strFileName)
        OpenDocument(f, blnPrint)

    End Sub

    ''' <summary>
    ''' Lists every non-candidate model in PresetModels as one table row. The query puts prebuilt
    ''' models first, because True sorts after False and the order is descending, then orders by
    ''' make, model and range.
    ''' </summary>
    Public Function ListOfModels(Optional ByRef strFileName As String = "") As String
        Dim intFileNum As Integer
        Dim Title As String
        Dim Models As IEnumerable(Of clsSystem)
        Dim ColorText As String
        Dim EditionText As String
        Dim ZoneText As String
        Dim Prebuilt As String

        If Len(strFileName) = 0 Then
            ' No name specified, create one
            CleanTempFiles()
            strFileName = tempFile.AddExtension("html", False)
        End If

        ListOfModels = strFileName

        intFileNum = FreeFile()
        FileOpen(intFileNum, strFileName, OpenMode.Output)


        Title = "DRALAVIA Report - List of Models"

        PrintHeaderandStyle(intFileNum, Title)
        PrintLine(intFileNum, "<h1><b>List of Models</b></h1>")
        PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
        PrintLine(intFileNum, "<tr>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Manufacturer</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Model</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Range</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Color</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Start Freq</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>End Freq</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Edition</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b># of Presets</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Prebuilt</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>VHF/UHF</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>Bandwidth</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>IMD 3</b></td>")
        PrintLine(intFileNum, "<td style='border-bottom:solid windowtext 1.0pt' align=""left""><b>IMD 5</b></td>")
        PrintLine(intFileNum, "</tr>")

        Models = From System In PresetModels.ToList
                 Order By System.IsPrebuilt Descending, System.Make, System.Model, System.Range
                 Select System

        ' Models is a deferred query, so the sort runs when this loop starts enumerating it.
        For Each Model In Models
            If Not Model.Candidate Then
                PrintLine(intFileNum, "<tr>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.Make & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.Model & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.Range & "</td>")
                ColorText = Model.Color.ToKnownColor().ToString()
                If ColorText = "0" Then ColorText = ""
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & ColorText & "</td>")

                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Format(Model.LowerRangeLimit, "###.000##") & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Format(Model.UpperRangeLimit, "###.000##") & "</td>")

                If Model.Basic_Edition = False Then
                    EditionText = "Professional"
                Else
                    EditionText = "Basic"
                End If

                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & EditionText & "</td>")

                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.PresetCount & "</td>")

                ' In this table a prebuilt model is marked Yes and any other model User Defined.
                If Model.IsPrebuilt Then
                    Prebuilt = "Yes"
                Else
                    Prebuilt = "User Defined"
                End If

                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Prebuilt & "</td>")

                ' The band column shows UHF when isUHF is set and VHF in every other case.
                If Model.isUHF Then
                    ZoneText = "UHF"
                Else
                    ZoneText = "VHF"
                End If

                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & ZoneText & "</td>")
                ' The bandwidth and IMD columns use the model's own preformatted strings rather
                ' than the KHz/MHz rule in ModelDefinition.
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.BandwidthString & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.IM3String & "</td>")
                PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""left"">" & Model.IM5String & "</td>")

                PrintLine(intFileNum, "</tr>")
            End If
        Next

        PrintLine(intFileNum, "</table><br />")

        'Print Standard Footer
        PrintLine(intFileNum, Standard_Footer)

        PrintLine(intFileNum, "</body></html>")
        FileClose()

        ' The function-name assignment above already set the return value, and this Return passes
        ' the same path.
        Return strFileName
    End Function

    ''' <summary>
    ''' Writes the channel chart to the given or a temporary file, then opens or prints it.
    ''' </summary>
    Public Sub Preview_TV_Channel_Chart(Optional ByRef blnPrint As Boolean = False, Optional ByRef strFileName As String = "")
        Dim f As String

        f = TV_Channel_Chart(strFileName)
        OpenDocument(f, blnPrint)

    End Sub

    ''' <summary>
    ''' Writes a two-half chart of the broadcast channels. Each half of a row shows the channel, its
    ''' band edges, and the video, colour and sound values. The page title uses the analog broadcast
    ''' type name from Setting.
    ''' </summary>
    Public Function TV_Channel_Chart(Optional ByRef strFileName As String = "") As String

        Dim intChan1 As Integer
        Dim intChan2 As Integer
        Dim intMid As Integer
        Dim intFileNum As Integer
        Dim Title As String
        Dim BaseChannel As colNTSC
        Dim Channel As clsNTSC
        Dim chan1str, chan1band, chan1pic, chan1color, chan1sound As String
        Dim chan2str, chan2band, chan2pic, chan2color, chan2sound As String
        Dim TV_Chart As String

        If Len(strFileName) = 0 Then
            CleanTempFiles()
            strFileName = tempFile.AddExtension("html", False)
        End If

        TV_Channel_Chart = strFileName

        intFileNum = FreeFile()
        FileOpen(intFileNum, strFileName, OpenMode.Output)

        ' Print Header and Embedded Style
        TV_Chart = "DRALAVIA Report - TV Channels Chart"
        PrintHeaderandStyle(intFileNum, TV_Chart)
        Title = Setting.AnalogBroadcastTypeName & " Broadcast Frequency Chart"
        PrintLine(intFileNum, "<div style='text-align: center;'>" &
                        "<h1><b>" & Title & "</b></h1>" &
                        "</div>")

        BaseChannel = New colNTSC(Setting.AnalogBroadcastType)

        BaseChannel = colNTSC.Get_All_Channels
        ' Print Channel listing.  Split in half by columns.  2 groups of 5 cells per row
        PrintLine(intFileNum, "<table class=""Assignment"" width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0"">")

        PrintLine(intFileNum, "<tr>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Channel</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center"">&nbsp</th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Video</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Color</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Sound</b></th>")
        ' A narrow bordered spacer column separates the two halves, in the header and in every
        ' row.
        PrintLine(intFileNum, "<th style='border-top-style: none; border-bottom-style: none; border-right: 1pt black solid; border-left: 1pt black solid;'>&nbsp;</th>")

        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Channel</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center"">&nbsp</th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Video</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Color</b></th>")
        PrintLine(intFileNum, "<th style='border-bottom:solid windowtext 1.0pt' align=""Center""><b>Sound</b></th>")
        PrintLine(intFileNum, "</tr>")

        ' BaseChannel is indexed from 1, and the list is split in half. With 68 channels, rows
        ' hold 1-34 on the left and 35-68 on the right. An odd count gives the left column the
        ' extra row, so 67 channels give 34 rows and the last right-hand cell is blank.
        For intChan1 = 1 To (BaseChannel.Count + 1) \ 2

            ' When the collection is empty the loop runs zero times, since (0 + 1) \ 2 is 0, and
            ' only the header row remains.
            If intChan1 <= BaseChannel.Count Then
                Channel = BaseChannel(intChan1)
                chan1str = Channel.Channel_String
                ' Band edges are joined with default string conversion. The three values below are
                ' formatted with the current culture, so their decimal separator follows the
                ' user's regional settings.
                chan1band = Channel.LowBound & "-" & Channel.HighBound
                chan1pic = Channel.Picture.ToString(CultureInfo.CurrentCulture)
                chan1color = Channel.Color.ToString(CultureInfo.CurrentCulture)
                chan1sound = Channel.Sound.ToString(CultureInfo.CurrentCulture)
            Else
                chan1str = "&nbsp;"
                chan1band = "&nbsp;"
                chan1pic = "&nbsp;"
                chan1color = "&nbsp;"
                chan1sound = "&nbsp;"
            End If

            ' The right-hand channel sits half the row count further on, so with 68 channels row 1
            ' pairs channel 1 with 35. When that index passes the count, the right half is filled
            ' with non-breaking spaces.
            If intChan1 + (BaseChannel.Count + 1) \ 2 <= BaseChannel.Count Then
                Channel = BaseChannel(intChan1 + (BaseChannel.Count + 1) \ 2)
                chan2str = Channel.Channel_String
                chan2band = Channel.LowBound & "-" & Channel.HighBound
                chan2pic = Channel.Picture.ToString(CultureInfo.CurrentCulture)
                chan2color = Channel.Color.ToString(CultureInfo.CurrentCulture)
                chan2sound = Channel.Sound.ToString(CultureInfo.CurrentCulture)
            Else
                chan2str = "&nbsp;"
                chan2band = "&nbsp;"
                chan2pic = "&nbsp;"
                chan2color = "&nbsp;"
                chan2sound = "&nbsp;"

            End If

            PrintLine(intFileNum, "<tr>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan1str & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan1band & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan1pic & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan1color & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan1sound & "</td>")

            PrintLine(intFileNum, "<td style='border-top-style: none; border-bottom-style: none; border-right: 1pt black solid; border-left: 1pt black solid;'>&nbsp;</td>")

            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan2str & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan2band & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan2pic & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan2color & "</td>")
            PrintLine(intFileNum, "<td style=""font-size: 10pt;"" align=""Center"">" & chan2sound & "</td>")

            PrintLine(intFileNum, "</tr>")
        Next

        PrintLine(intFileNum, "</table><br />")

        ' Print Standard Footer.
        PrintLine(intFileNum, Standard_Footer)

        PrintLine(intFileNum, "</body></html>")
        ' Closes the chart file so the shell can open it. The path was set as the return value
        ' before writing began.
        FileClose()

    End Function

End Module
End Namespace
