Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Xml.Linq
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports System.Security.Principal
Namespace DRALAVIA
''' <summary>
''' Saves and loads the program's data. For a save, the coordination is gathered into one ArrayList,
''' SOAP-serialized into a temporary folder, zipped, and copied over the chosen file. Read_Data
''' reverses this: if unzipping fails it reads the file as plain SOAP, and it rewrites the XML
''' through CleanSoapStream before deserializing with DataFileBinder. Items read back are routed by
''' exact runtime type into basMain's shared collections and Setting, and Clear_Dirty then marks
''' everything saved so IsDirty and OfferSaveData can detect later edits. Each user-edited model is
''' written to its own .def file with BinaryFormatter, zones move through SOAP .xml export and
''' import, and delimited text files add frequencies by matching model ranges.
''' </summary>
Module basPersistance
    ''' <summary>
    ''' Full path of the coordination file last saved or read. It is empty until then, and it is
    ''' reused as the default target by OfferSaveData and shown in the title bar.
    ''' </summary>
    Public DataFileName As String
    ''' <summary>
    ''' Shows a save dialog seeded with FileName, or with the current file name, or with the
    ''' customer's show name after illegal characters are replaced. It returns True with FileName
    ''' set to the chosen path when the user confirms. Any dialog result other than OK or Cancel
    ''' leaves the return at its default False.
    ''' </summary>
    Private Function Save_As(ByRef FileName As String) As Boolean
        Dim Result As Integer
        Dim sfdSave As New SaveFileDialog

        ' With no file yet, the show name becomes the suggested name. For example, a show called
        ' 'A/B: Live' is offered as 'A_B_ Live'.
        If DataFileName = "" Then
            DataFileName = Customer.ShowName
            Clean_Filename(DataFileName)
        End If
        If FileName = "" Then FileName = DataFileName

        sfdSave.Title = "Save File As"
        sfdSave.Filter = "Intermod Analysis Files (*.dralavia)|*.dralavia|All files (*.*)|*.*"
        sfdSave.DefaultExt = ".dralavia"
        sfdSave.AddExtension = True
        sfdSave.FileName = FileName
        Result = sfdSave.ShowDialog()
        If Result = vbOK Then
            FileName = sfdSave.FileName
            Save_As = True
        ElseIf Result = vbCancel Then
            Save_As = False
        End If

    End Function
    ''' <summary>
    ''' Writes the whole coordination to FileName. It asks for a path first when none is given or
    ''' when the path's folder does not exist, and returns without writing if the user cancels
    ''' either dialog.
    ''' </summary>
    Sub Write_Data(Optional ByVal FileName As String = "")
        Dim NTSC As New clsNTSC
        Dim DTV As New clsDTV
        Dim FCCData As New clsFCCData
        Dim alData As New ArrayList
        Dim NewInstance As clsSystem = New clsSystem

        If FileName = "" Then
            If Not Save_As(FileName) Then
                Exit Sub
            End If
        End If

        ' The folder is rebuilt from every path segment but the last, keeping the trailing
        ' backslash, so C:\Shows\a.dralavia gives C:\Shows\. A name with no backslash yields an
        ' empty folder string, which Directory.Exists reports as missing, so the dialog is shown.
        Dim astrFileParts() As String = Split(FileName, "\")
        Dim strPath As String = ""

        For Counter As Integer = 0 To astrFileParts.GetUpperBound(0) - 1
            strPath &= astrFileParts(Counter) & "\"
        Next

        If IO.Directory.Exists(strPath) = False Then
            If Not Save_As(FileName) Then
                Exit Sub
            End If
        End If

        ' The maximum counts the two header items, every collection entry, and ten spare steps.
        ' Candidate systems are skipped below, so the bar stays within this maximum.
        frmMain.pbProgress.Maximum = 2 + basMain.NTSC.Count + basMain.DTV.Count + RFSystems.Count + basMain.FCCData.Count + colSweepData.Count + 10
        frmMain.pbProgress.Value = 0
        ' Read_Data routes items by their type rather than their position, so this order is not
        ' relied on when loading.
        alData.Add(Setting)
        frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        alData.Add(Customer)
        frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        For Each NTSC In basMain.NTSC
            alData.Add(NTSC)
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next
        For Each DTV In basMain.DTV
            alData.Add(DTV)
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next
        For Each NewInstance In basMain.RFSystems
            ' Candidate systems are left out of the file, so they do not come back after a save
            ' and reload.
            If Not NewInstance.Candidate Then
                alData.Add(NewInstance)
                frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
            End If
        Next
        For Each FCCData In basMain.FCCData.ToList
            alData.Add(FCCData)
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next
        For Each NewSweepData As clsSweepDataPoint In basMain.colSweepData.ToList
            alData.Add(NewSweepData)
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next

        Dim strTempFileName As String = ""
        Dim fInfo As System.IO.FileInfo
        ' Only the target's name part is used below, as the name of the zip built inside the
        ' scratch folder.
        fInfo = FileIO.FileSystem.GetFileInfo(FileName)
        ' GetTempFileName creates an empty file. It is deleted and a folder of the same name is
        ' created in its place, giving a unique scratch directory.
        strTempFileName = My.Computer.FileSystem.GetTempFileName

        If IO.File.Exists(strTempFileName) Then IO.File.Delete(strTempFileName)
        My.Computer.FileSystem.CreateDirectory(strTempFileName)

        ' The serialized stream always uses this fixed inner name, which Read_Data passes as its
        ' extraction filter.
        Dim strTempFile As String = strTempFileName & "\DRALAVIADataFile.dralavia"
        Dim fs As IO.FileStream = New IO.FileStream(strTempFile, IO.FileMode.Create, IO.FileAccess.Write)
        Dim f As New SoapFormatter
        ' A serialization failure is logged and rethrown. In that case nothing is zipped or
        ' copied, and the dirty flags stay set.
        Try
            f.Serialize(fs, alData)
        Catch e As SerializationException
            Console.WriteLine(("Failed to serialize. Reason: " & e.Message))
            Throw
        Finally
            fs.Close()
        End Try

        Dim fzZipCoordinationFile As New FastZip
        ' With recursion off and the inner name as the filter, CreateZip packs only the serialized
        ' stream. The zip is named like the target file and kept in the same scratch folder.
        fzZipCoordinationFile.CreateZip(strTempFileName & "\" & fInfo.Name, strTempFileName, False, "DRALAVIADataFile.dralavia")

        ' The target is overwritten only after the zip is fully built. The scratch folder and
        ' everything in it are removed afterwards.
        System.IO.File.Copy(strTempFileName & "\" & fInfo.Name, FileName, True)
        System.IO.Directory.Delete(strTempFileName, True)

        ' Dirty flags are cleared only after the copy succeeds. OfferSaveData relies on this to
        ' tell whether a save happened.
        Clear_Dirty()
        DataFileName = FileName
        frmMain.Text = "Intermodulation Analysis .Net - " & DataFileName
        MRU.MRU_AddItem(DataFileName)
        frmMain.pbProgress.Value = 0
    End Sub
    ''' <summary>
    ''' Loads a coordination file in place of the current data and returns True on success. It
    ''' returns False if the dialog is cancelled, the file is missing, or deserialization fails; in
    ''' those cases frmMain.subNew is not reached.
    ''' </summary>
    Function Read_Data(Optional ByVal Filename As String = "", Optional ByVal NoDialog As Boolean = False) As Boolean
        Dim alData As New ArrayList
        Dim NTSC As New clsNTSC
        Dim DTV As New clsDTV
        Dim FCCData As New clsFCCData
        Dim item As New Object
        Dim ofdOpen As OpenFileDialog = New OpenFileDialog
        Dim Result As Integer
        Dim flgOpenReturn As Boolean
        Dim newSweepData As New clsSweepDataPoint(0, 0)
        Dim newInstance As New clsSystem
        Dim newSetting As New clsParameters
        Dim blnFoundOldParameters As Boolean
        item = New Object
        ofdOpen = New OpenFileDialog
        blnFoundOldParameters = False
        ofdOpen.Multiselect = False
        ofdOpen.Title = "Open File"
        ofdOpen.Filter = "Intermod Analysis Files (*.dralavia)|*.dralavia|All files (*.*)|*.*"
        ofdOpen.DefaultExt = ".dralavia"
        ofdOpen.AddExtension = True
        ofdOpen.FileName = Filename

        ' With NoDialog, the caller's Filename is used as given and no prompt appears.
        If NoDialog Then
            'Don't display Open Dialog to user...
        Else
            Result = ofdOpen.ShowDialog()
            If Result = vbOK Then
                Filename = ofdOpen.FileName
            ElseIf Result = vbCancel Then
                Read_Data = False
                Exit Function
            End If
        End If

        ' This check also catches an empty name passed with NoDialog.
        If System.IO.File.Exists(Filename) = False Then
            Read_Data = False
            Exit Function
        End If


        Dim strUnzippedFile As String = ""
        Dim strUnzippedFolder As String = ""
        Dim blnIsZipfile As Boolean = False
        ' The file is tried as a zip first. Any exception removes the scratch folder and falls
        ' back to deserializing the original file directly, which is how plain SOAP files are
        ' still read.
        Try
            Dim FZ As New ICSharpCode.SharpZipLib.Zip.FastZip
            strUnzippedFolder = My.Computer.FileSystem.GetTempFileName
            If IO.File.Exists(strUnzippedFolder) Then IO.File.Delete(strUnzippedFolder)
            My.Computer.FileSystem.CreateDirectory(strUnzippedFolder)
            strUnzippedFile = strUnzippedFolder & "\DRALAVIADataFile.dralavia"
            FZ.ExtractZip(Filename, strUnzippedFolder, "DRALAVIADataFile.dralavia")
            blnIsZipfile = True

        Catch ex As System.Exception
            If IO.Directory.Exists(strUnzippedFolder) Then IO.Directory.Delete(strUnzippedFolder)
            blnIsZipfile = False
        End Try

        Dim strFilenameToDeserialize As String
        If blnIsZipfile Then
            strFilenameToDeserialize = strUnzippedFile
        Else
            strFilenameToDeserialize = Filename 'We need to deserialize the orig file.
        End If

        Dim strCleanFilename As String = strFilenameToDeserialize
        Dim blnReadFailed As Boolean = True
        Dim fs As IO.FileStream = Nothing
        ' DataFileBinder limits which types the SOAP stream may create.
        Dim f As New SoapFormatter With {.Binder = New DataFileBinder}

        ' CleanSoapStream may return a rewritten temporary copy. Its name is compared with the
        ' source afterwards so that only that copy is deleted.
        Try
            strCleanFilename = CleanSoapStream(strFilenameToDeserialize)
            fs = New IO.FileStream(strCleanFilename, IO.FileMode.Open, IO.FileAccess.Read)
            ' Only SerializationException and XmlException are caught and shown to the user. Other
            ' errors, such as IO failures, propagate to the caller after the stream is closed.
            alData = f.Deserialize(fs)
            blnReadFailed = False
        Catch eSig As SerializationException
            MsgBox("Failed to deserialize." _
                        & ControlChars.NewLine & "Reason: " & eSig.Message & ControlChars.NewLine & ControlChars.NewLine _
                        & "This is normally caused by opening a coordination file that was saved with a newer version of DRALAVIA than the one currently being used." & ControlChars.NewLine & ControlChars.NewLine _
                        & "Please use Help / Check for Updates to see if a newer version of DRALAVIA is available for download or contact support@vendor.example for more information.")
        Catch eXml As System.Xml.XmlException
            MsgBox("This data file may be damaged or incomplete and could not be opened." & ControlChars.NewLine & ControlChars.NewLine _
                        & "Reason: " & eXml.Message & ControlChars.NewLine & ControlChars.NewLine _
                        & ControlChars.NewLine & "Please try another copy of the file or contact support@vendor.example for additional assistance.")
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try

        ' Cleanup runs whether or not the read succeeded, so the rewritten copy and the unzip
        ' folder are gone before False is returned.
        If strCleanFilename <> strFilenameToDeserialize Then
            If IO.File.Exists(strCleanFilename) Then IO.File.Delete(strCleanFilename)
        End If
        If blnIsZipfile Then IO.Directory.Delete(strUnzippedFolder, True)
        If blnReadFailed Then Return False

        ' frmMain.subNew is called only after a successful read, ahead of adding the loaded items
        ' into basMain's collections.
        frmMain.subNew()
        flgOpenReturn = True

        ' Defaults ensure that a file with no settings item still gets defined broadcast types. A
        ' settings item found in the loop overrides them.
        Setting.AnalogBroadcastType = clsParameters.Analog_Broadcast_Type.NTSC
        Setting.DigitalBroadcastType = clsParameters.Digital_Broadcast_Type.ATSC

        frmMain.pbProgress.Maximum = alData.Count
        frmMain.pbProgress.Value = 0

        ' Each item is matched on its exact runtime type against the placeholder instances
        ' declared above. Items of any other type advance the progress bar but are otherwise
        ' ignored.
        For Each item In alData
            If item.GetType() Is DTV.GetType Then
                ' For TV entries, only the Channel property is added to the collection, not the
                ' wrapper object.
                basMain.DTV.Add(CType(item, clsDTV).Channel)
            ElseIf item.GetType Is NTSC.GetType Then
                basMain.NTSC.Add(CType(item, clsNTSC).Channel)
            ElseIf item.GetType Is FCCData.GetType Then
                basMain.FCCData.Add(item)
            ElseIf item.GetType Is Customer.GetType Then
                basMain.Customer = item
            ElseIf item.GetType Is Setting.GetType Then
                ' Only the broadcast types and the active zone are copied into the live Setting
                ' here. The rest of the stored settings are handled after the loop.
                newSetting = CType(item, clsParameters)
                Setting.AnalogBroadcastType = newSetting.AnalogBroadcastType
                Setting.DigitalBroadcastType = newSetting.DigitalBroadcastType
                Setting.Active_Zone = newSetting.Active_Zone
                blnFoundOldParameters = True
            ElseIf item.GetType Is newInstance.GetType Then
                RFSystems.Add(CType(item, clsSystem))
            ElseIf item.GetType Is newSweepData.GetType Then
                basMain.colSweepData.Add(item)
            End If
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1

        Next

        ' Picture separations of 10000 and 10000 together with a color separation of 0 are treated
        ' as a known bad combination. The user may reset all three to the clsParameters defaults.
        If (Setting.glngPictureLowSep = 10000 And Setting.glngPictureHighSep = 10000 And Setting.glngColorSep = 0) Then
            If MsgBox("The values for NTSC picture and color carrier separation do not appear to be correct." & vbNewLine & _
                      "This issue is most likely caused by an error present in v4.5.0 and earlier." & vbNewLine & _
                      vbNewLine & _
                      "Do you wish to reset the values to the defaults?", vbQuestion + vbYesNo, "Correct Error?") = MsgBoxResult.Yes Then
                Setting.glngPictureLowSep = clsParameters.PICTURELOWSep
                Setting.glngPictureHighSep = clsParameters.PICTUREHIGHSep
                Setting.glngColorSep = clsParameters.COLORSep
            End If

        End If

        ' Flags are cleared after loading so the freshly read data counts as saved.
        Clear_Dirty()

        DataFileName = Filename
        frmMain.Text = "Intermodulation Analysis .Net - " & DataFileName

        ' When the file carried a settings item, the live Setting is passed to that item's
        ' MergeWith. An older file without one takes the color-test flag from the customer record
        ' instead.
        If blnFoundOldParameters Then
            'Allows older files to be compatible with the current settings and be displayed correctly.
            newSetting.MergeWith(Setting)
            frmMain.mnuColorCarrier.Checked = Setting.TestColorCarrier

        Else
            'Allows older files to be compatible with the current settings and be displayed correctly.
            Setting.gblnTestColor = basMain.Customer.mvarTestColor
        End If


        MRU.MRU_AddItem(DataFileName)
        frmMain.pbProgress.Value = 0
        Return flgOpenReturn
    End Function

    ''' <summary>
    ''' Rewrites SOAP XML that uses older field layouts into the current shape and returns the path
    ''' to deserialize. That path is a new temporary file when any element changed, otherwise
    ''' FileName unchanged. Three rewrites run in turn: structured Guid fields, structured Color
    ''' fields, and a renamed model field.
    ''' </summary>
    Private Function CleanSoapStream(ByVal FileName As String) As String
        Dim flgFileChanged As Boolean = False
        Dim xmlDoc As New XDocument
        xmlDoc = XDocument.Load(FileName)
        ' The eleven child values _a to _k of each mvarGuid element are rebuilt into a Guid. The
        ' element is then replaced by a _Guid element holding that Guid's text form.
        Dim qGuidInstances = (From elements In xmlDoc.Descendants("mvarGuid") _
                            Select elements).ToList
        If qGuidInstances.Count > 0 Then
            flgFileChanged = True
            For Each qGuid In qGuidInstances
                Dim newGuid As New Guid(CInt(qGuid.Descendants("_a").Value), _
                                        CShort(qGuid.Descendants("_b").Value), _
                                        CShort(qGuid.Descendants("_c").Value), _
                                        qGuid.Descendants("_d").Value, _
                                        qGuid.Descendants("_e").Value, _
                                        qGuid.Descendants("_f").Value, _
                                        qGuid.Descendants("_g").Value, _
                                        qGuid.Descendants("_h").Value, _
                                        qGuid.Descendants("_i").Value, _
                                        qGuid.Descendants("_j").Value, _
                                        qGuid.Descendants("_k").Value)
                qGuid.ReplaceWith(New XElement(XName.Get("_Guid"), newGuid.ToString))
            Next
        End If

        Dim qColorInstances = (From elements In xmlDoc.Descendants("mvarColor") _
                    Select elements).ToList
        If qColorInstances.Count > 0 Then
            Dim newColor As Color
            ' The color comes from the first usable source in this order: a non-empty name, then a
            ' nonzero known-color number, then a nonzero ARGB value. For example, an empty name,
            ' knownColor 0 and value -65536 give FromArgb(-65536), written as "-65536". With no
            ' usable source the color stays Empty and is written as 0.
            For Each qColor In qColorInstances
                flgFileChanged = True
                newColor = Color.Empty
                If Len(qColor.Descendants("name").Value) > 0 And newColor.IsEmpty Then
                    newColor = Color.FromName(qColor.Descendants("name").Value)
                End If
                If Not qColor.Descendants("knownColor").Value = 0 And newColor.IsEmpty Then
                    newColor = Color.FromKnownColor(qColor.Descendants("knownColor").Value)
                End If
                If Not qColor.Descendants("value").Value = 0 And newColor.IsEmpty Then
                    newColor = Color.FromArgb(qColor.Descendants("value").Value)
                End If

                qColor.ReplaceWith(New XElement(XName.Get("_Color"), newColor.ToArgb.ToString))
            Next
        End If

        Dim qModelInstances = (From elements In xmlDoc.Descendants("mvarModel") _
                              Select elements).ToList
        If qModelInstances.Count > 0 Then
            ' Each mvarModel element is renamed to mvarBaseModel. If its parent already holds an
            ' mvarBaseModel descendant, the old element is simply removed, so the field is not
            ' duplicated.
            For Each qModel In qModelInstances
                flgFileChanged = True
                Dim qParentTest = From element In qModel.Parent.Descendants("mvarBaseModel") _
                                  Select element
                If qParentTest.Count > 0 Then
                    qModel.Remove()
                Else
                    Dim strModelValue As String = qModel.Value
                    qModel.ReplaceWith(New XElement(XName.Get("mvarBaseModel"), strModelValue))
                End If

            Next
        End If


        ' The rewritten XML goes to a fresh temporary file, so the file named by FileName is not
        ' modified. Callers delete the copy when the returned name differs from the one they
        ' passed.
        If flgFileChanged Then
            'This should be a temp file. Save the fixed file and return the name of this file for loading.
            Dim strOutputFile As String = My.Computer.FileSystem.GetTempFileName

            xmlDoc.Save(strOutputFile)
            Return strOutputFile
        Else
            ' This file is not dirty. It is consistent with an older file type. Simply return
            Return FileName
        End If

    End Function

    ''' <summary>
    ''' True when the customer record or any of the four data collections checked below has unsaved
    ''' changes. Sweep data and settings are not checked.
    ''' </summary>
    Function IsDirty() As Boolean
        IsDirty = False
        If basMain.DTV.Dirty Then IsDirty = True
        If basMain.NTSC.Dirty Then IsDirty = True
        If basMain.Customer.Dirty Then IsDirty = True
        If basMain.RFSystems.Dirty Then IsDirty = True
        If basMain.FCCData.Dirty Then IsDirty = True
    End Function

    ''' <summary>
    ''' Offers to save the appropriate data and returns False if canceled
    ''' </summary>
    Function OfferSaveData() As Boolean
        Dim Result As Integer
        Dim Message As String
        ' Yes saves to the current file, and Write_Data prompts for a path when there is none. The
        ' result is then re-read from IsDirty, so a save abandoned in its dialog returns False,
        ' the same as Cancel.
        If IsDirty() Then
            Message = "Save current data?"
            Result = MsgBox(Message, MsgBoxStyle.YesNoCancel)
            If Result = MsgBoxResult.Cancel Then
                OfferSaveData = False
            ElseIf Result = MsgBoxResult.No Then
                OfferSaveData = True
            Else
                Write_Data(DataFileName)
                OfferSaveData = Not IsDirty()
            End If
        Else
            OfferSaveData = True
        End If
    End Function

    ''' <summary>
    ''' Offers to save the appropriate RF system data and returns False if canceled
    ''' </summary>
    Function OfferSaveModels() As Boolean
        Dim Result As Integer
        Dim Message As String

        ' Yes writes every changed user model through Save_Model_Data and returns True. No, or
        ' having no changes at all, returns False.
        If PresetModels.Dirty Then
            Message = "The Wireless System Model data has changed. Save the current Data?"
            Result = MsgBox(Message, MsgBoxStyle.YesNo)
            If Result = vbNo Then
                OfferSaveModels = False
            Else
                OfferSaveModels = True
                Save_Model_Data()
            End If
        Else
            OfferSaveModels = False
        End If
    End Function

    ''' <summary>
    ''' Writes each model that is not prebuilt and whose Dirty flag is set to its own .def file in
    ''' Setting.pathModelInfo. The file is named from the model and range text with illegal
    ''' characters replaced, and holds a one-item ArrayList written with BinaryFormatter.
    ''' </summary>
    Sub Save_Model_Data()
        Dim newModel As New clsSystem
        Dim alData As New ArrayList
        Dim strFileName As String

        frmMain.pbProgress.Maximum = 1 + PresetModels.Count
        frmMain.pbProgress.Value = 0

        For Each newModel In PresetModels
            If newModel.IsPrebuilt = False And newModel.Dirty = True Then
                ' Two models with the same model and range text map to the same file name, so the
                ' later one overwrites the earlier.
                strFileName = newModel.Model_and_Range_Text & ".def"
                Clean_Filename(strFileName)

                ' The folder is created on first use, and Set_Folder_Permissions runs only at that
                ' point.
                If Not My.Computer.FileSystem.DirectoryExists(Setting.pathModelInfo) Then
                    My.Computer.FileSystem.CreateDirectory(Setting.pathModelInfo)
                    Set_Folder_Permissions()
                End If

                ' pathModelInfo is joined to the name by plain concatenation, so it must already
                ' end with a path separator.
                Dim fs As New IO.FileStream(Setting.pathModelInfo & strFileName, IO.FileMode.Create, IO.FileAccess.Write)
                Dim f As New BinaryFormatter

                ' The same list is reused for each model and cleared first, so each file holds
                ' exactly one model.
                alData.Clear()
                alData.Add(newModel)
                Try
                    f.Serialize(fs, alData)
                Catch e As SerializationException
                    Console.WriteLine(("Failed to serialize. Reason: " & e.Message))
                    Throw
                Finally
                    fs.Close()
                    newModel.Dirty = False
                End Try
            End If
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next

        frmMain.pbProgress.Value = 0
    End Sub

    ''' <summary>
    ''' Adds models from .def files into CollectionOfModels, skipping any whose Guid is already
    ''' present. With NoDialog, every .def file in Setting.pathModelInfo is read; otherwise the user
    ''' picks one file. It returns False only when NoDialog is set and the folder is missing, and a
    ''' deserialization failure is shown and then rethrown.
    ''' </summary>
    Function Open_Model_Data(ByRef CollectionOfModels As colModel, Optional ByVal Filename As String = "", Optional ByVal NoDialog As Boolean = False) As Boolean
        Dim newModel As New clsSystem
        Dim alData As New ArrayList
        Dim item As New Object
        Dim ofdOpen As OpenFileDialog = New OpenFileDialog
        Dim Result As Integer
        Dim flgOpenReturn As Boolean
        Dim alFileList As New ArrayList

        item = New Object
        ofdOpen = New OpenFileDialog
        alFileList.Clear()
        flgOpenReturn = True

        ofdOpen.Multiselect = False
        ofdOpen.Title = "Open File"
        ofdOpen.Filter = "Intermod Analysis Model Definitions (*.def)|*.def|All files (*.*)|*.*"
        ofdOpen.DefaultExt = ".def"
        ofdOpen.AddExtension = True
        ofdOpen.FileName = Filename

        If NoDialog Then
            'Don't display Open Dialog to user...

            Dim di As New IO.DirectoryInfo(Setting.pathModelInfo)
            If Not di.Exists() Then
                Open_Model_Data = False
                Exit Function
            End If

            Dim targetFileInfo As System.IO.FileSystemInfo() = di.GetFileSystemInfos("*.def")
            alFileList.Clear()
            For Each fi As System.IO.FileSystemInfo In targetFileInfo
                If fi.Attributes <> System.IO.FileAttributes.Directory Then
                    alFileList.Add(fi.FullName)
                End If
            Next
        Else
            Result = ofdOpen.ShowDialog()
            If Result = vbOK Then
                Filename = ofdOpen.FileName
                alFileList.Clear()
                alFileList.Add(Filename)
            ElseIf Result = vbCancel Then
                Return flgOpenReturn
            End If
        End If

        ' Filename is reused as the loop variable over the collected paths.
        For Each Filename In alFileList
            Dim fs As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim f As New BinaryFormatter

            Try
                alData = f.Deserialize(fs)
            Catch eSig As SerializationException
                MsgBox("Failed to deserialize the Model Data File. Reason: " & eSig.Message & ControlChars.NewLine & ControlChars.NewLine _
                       & "The built in model data will be used instead.")
                flgOpenReturn = False
                Throw
            Finally
                fs.Close()
            End Try

            ' Only exact clsSystem items are taken. When a Guid is already in the collection, the
            ' existing model is kept and the loaded one is ignored.
            For Each item In alData
                If item.GetType() Is newModel.GetType Then
                    Dim loadingModel As clsSystem = CType(item, clsSystem)
                    Dim isCurrentModel As Boolean = False
                    For Each existingModel As clsSystem In CollectionOfModels
                        If loadingModel.Guid = existingModel.Guid Then
                            isCurrentModel = True
                        End If
                    Next
                    If Not isCurrentModel Then
                        CollectionOfModels.add(loadingModel)
                        ' A newly added model is marked clean, so Save_Model_Data does not write
                        ' it back unchanged.
                        loadingModel.Dirty = False
                    End If
                End If
            Next
        Next
        Return flgOpenReturn
    End Function

    ''' <summary>
    ''' Finds the model with the given Guid by loading every .def file into a scratch collection. It
    ''' then deletes the file named from that model's text, sending it to the Recycle Bin with the
    ''' shell's confirmation dialogs. Returns True when the file is deleted, and False when the user
    ''' cancels or no model matches.
    ''' </summary>
    Function Remove_Model_From_Disk(ByVal GuidToSearchFor As Guid) As Boolean
        Dim colModels As New colModel
        Dim strFileName As String
        Open_Model_Data(colModels, Setting.pathModelInfo, True)

        For Each NewModel As clsSystem In colModels
            If NewModel.Guid = GuidToSearchFor Then
                strFileName = NewModel.Model_and_Range_Text & ".def"
                Clean_Filename(strFileName)
                strFileName = Setting.pathModelInfo & strFileName
                Try
                    My.Computer.FileSystem.DeleteFile(strFileName, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    Return True
                Catch ex As OperationCanceledException
                    Return False
                End Try
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Marks the customer record and the four shared collections as saved. It is called after each
    ''' successful write or read.
    ''' </summary>
    Sub Clear_Dirty()
        Customer.Dirty = False
        basMain.DTV.Dirty = False
        basMain.NTSC.Dirty = False
        basMain.RFSystems.Dirty = False
        basMain.FCCData.Dirty = False
    End Sub

    ''' <summary>
    ''' Writes the systems in colExport to a SOAP .xml file chosen by the user, as a plain ArrayList
    ''' of systems, which is the shape Import_Zone reads.
    ''' </summary>
    Sub Export_Zone(ByVal colExport As colSystem)
        Dim sfdSave As New SaveFileDialog
        Dim newInstance As New clsSystem
        Dim alData As New ArrayList
        Dim Result As Integer
        Dim Zone As String

        ' For zone 'North' in show 'Gala', the suggested name is 'North from Gala'.
        Zone = colExport.Zone_List(0).ToString() & " from " & Customer.ShowName

        sfdSave.Title = "Save File As"
        sfdSave.Filter = "Intermod Analysis Import/Export Files (*.xml)|*.xml|All files (*.*)|*.*"
        sfdSave.DefaultExt = ".xml"
        sfdSave.AddExtension = True
        sfdSave.FileName = Zone
        Result = sfdSave.ShowDialog()
        If Result = vbOK Then
            Zone = sfdSave.FileName
        ElseIf Result = vbCancel Then
            Exit Sub
        End If

        For Each newInstance In colExport
            alData.Add(newInstance)
        Next

        Dim fs As New IO.FileStream(Zone, IO.FileMode.Create, IO.FileAccess.Write)
        Dim f As New Runtime.Serialization.Formatters.Soap.SoapFormatter
        Try
            f.Serialize(fs, alData)

        Catch e As Runtime.Serialization.SerializationException
            Console.WriteLine(("Failed to serialize. Reason: " & e.Message))
            Throw
        Finally
            fs.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads a zone file and merges its systems into RFSystems. It renames the zone when the name
    ''' clashes with an existing zone and adjusts any frequency that exactly matches an existing
    ''' system. Deserialization goes through CleanSoapStream and DataFileBinder as in Read_Data, but
    ''' failures are only logged and rethrown.
    ''' </summary>
    Sub Import_Zone()
        Dim colImport As New colSystem
        Dim newInstance As New clsSystem
        Dim alData As New ArrayList
        Dim item As New Object
        Dim ofdOpen As OpenFileDialog = New OpenFileDialog
        Dim Result As Integer
        Dim strFileName As String = ""
        Dim strTemp As String = ""
        Dim strNewZone As String = ""
        Dim strOldZone As String = ""
        Dim Message As String = ""
        Dim flgClearDupe As Boolean

        item = New Object
        ofdOpen = New OpenFileDialog

        ofdOpen.Multiselect = False
        ofdOpen.Title = "Open File"
        ofdOpen.Filter = "Intermod Analysis Import/Export Files (*.xml)|*.xml|All files (*.*)|*.*"
        ofdOpen.DefaultExt = ".xml"
        ofdOpen.AddExtension = True
        ofdOpen.FileName = strFileName

        Result = ofdOpen.ShowDialog()
        If Result = vbOK Then
            strFileName = ofdOpen.FileName
        ElseIf Result = vbCancel Then
            Exit Sub
        End If
        If IO.File.Exists(strFileName) = False Then Exit Sub

        Dim strCleanFilename As String = CleanSoapStream(strFileName)

        Dim fs As New IO.FileStream(strCleanFilename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim f As New Runtime.Serialization.Formatters.Soap.SoapFormatter With {.Binder = New DataFileBinder}
        Try
            alData = f.Deserialize(fs)
        Catch e As Runtime.Serialization.SerializationException
            Console.WriteLine(("Failed to deserialize. Reason: " & e.Message))
            Throw
        Finally
            fs.Close()
        End Try

        If strCleanFilename <> strFileName Then
            If IO.File.Exists(strCleanFilename) Then IO.File.Delete(strCleanFilename)
        End If

        ' The bar allows two steps per item: one in the filter pass and one during the merge. The
        ' merge only advances it when RFSystems already has entries.
        frmMain.pbProgress.Maximum = alData.Count * 2
        frmMain.pbProgress.Value = 0

        For Each item In alData
            If item.GetType() Is newInstance.GetType Then
                colImport.Add(CType(item, clsSystem))
            End If
            frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
        Next

        'Check to see if the newly imported item has a duplicate Zone name.
        For Each strOldZone In RFSystems.Zone_List
            If colImport.Zone_List(0).ToString() = strOldZone Then
                Dim strImportFilename() As String = strFileName.Split("\")
                strNewZone = strImportFilename(strImportFilename.GetUpperBound(0))
                If strNewZone.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then
                    strNewZone = strNewZone.Substring(0, Len(strNewZone) - 4)
                End If

                Do
                    strNewZone = InputBox("The imported Zone name already exists.  Please enter a unique Zone name." & _
                                          ControlChars.NewLine & ControlChars.NewLine & _
                                          "Enter an empty name or click the 'Cancel' button to exit without importing the data.", _
                                          "Duplicate Zone Name", _
                                          strNewZone)
                    If strNewZone = "" Then
                        Exit Sub
                    End If
                Loop Until strNewZone <> strOldZone

                For Each newInstance In colImport
                    newInstance.Zone = strNewZone
                Next
            End If
        Next

        ' Each imported system is compared with every existing system. On an exact match, 0.0001
        ' is passed to Increment_Freq_by_Offset, the status is set to 2, and the scan restarts so
        ' the adjusted value is checked against all systems again. Imported systems are not
        ' compared with each other.
        If RFSystems.Count > 0 Then
            For Each newInstance In colImport
                Do
                    flgClearDupe = False

                    For Each item In RFSystems
                        If newInstance.Freq = CType(item, clsSystem).Freq Then
                            'call routine to adjust frequency slightly
                            newInstance.Increment_Freq_by_Offset(0.0001)
                            newInstance.Status = 2
                            flgClearDupe = True
                            Message = "Exact duplicate frequencies are not permitted within a coordination.  Duplicates have been adjusted slightly to prevent this." & vbNewLine & _
                                      vbNewLine & _
                                      "Duplicates are adjusted in .0001 increments.  In general 570.550 would become 570.5501 to prevent an exact duplication." & vbNewLine & _
                                      vbNewLine & _
                                      "Examine the imported data for adjusted frequencies."
                            Exit For
                        End If
                    Next
                Loop While flgClearDupe
                RFSystems.Add(newInstance)
                frmMain.pbProgress.Value = frmMain.pbProgress.Value + 1
            Next
        Else
            ' With no existing systems, the imported collection replaces RFSystems outright and no
            ' duplicate check runs.
            RFSystems = colImport
        End If

        ' The tree view is rebuilt. The frequency-adjustment notice, if any, is shown once after
        ' all systems are merged.
        frmMain.Treeview_Init()
        frmMain.pbProgress.Value = 0
        If Not Message = "" Then
            MsgBox(Message, MsgBoxStyle.Information, "Duplicate Frequencies")
        End If
    End Sub

    ''' <summary>
    ''' Loads the location list from a BinaryFormatter file, ZipCodeList.dat beside the executable
    ''' by default. It returns an empty collection when the file is absent, and rethrows after a
    ''' message when the file cannot be deserialized. Only exact clsZipLocation items are kept, and
    ''' the result is marked clean.
    ''' </summary>
    Function Get_ZipCode_Data(Optional ByVal Filename As String = "") As colZIPLocation
        Dim alData As New ArrayList
        Dim ZipLocationInstance As New clsZipLocation
        Dim item As New Object
        Dim colZipLocationList As New colZIPLocation
        Dim colZipLocationListReturn As colZIPLocation

        item = New Object
        colZipLocationListReturn = colZipLocationList
        colZipLocationList = Nothing

        If Len(Filename) = 0 Then
            Filename = My.Application.Info.DirectoryPath & "\" & "ZipCodeList.dat"
        End If
        If Not System.IO.File.Exists(Filename) Then
            Return colZipLocationListReturn
        End If

        Dim fs As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)

        Dim f As New BinaryFormatter
        Try
            alData = f.Deserialize(fs)
        Catch eSig As SerializationException
            MsgBox("Failed to deserialize. Reason: " & eSig.Message)
            Throw
        Finally
            fs.Close()
        End Try

        For Each item In alData
            If item.GetType() Is ZipLocationInstance.GetType Then
                colZipLocationListReturn.Add(CType(item, clsZipLocation))
            End If
        Next

        colZipLocationListReturn.Dirty = False
        alData = Nothing

        Return colZipLocationListReturn

    End Function

    ''' <summary>
    ''' Works in place through ByRef, so the caller's variable changes. For example, 'A/B: C?'
    ''' becomes 'A_B_ C_'.
    ''' </summary>
    Sub Clean_Filename(ByRef FileName As String)
        FileName = FileName.Replace("\", "_")
        FileName = FileName.Replace("/", "_")
        FileName = FileName.Replace(":", "_")
        FileName = FileName.Replace("*", "_")
        FileName = FileName.Replace("?", "_")
        FileName = FileName.Replace("<", "_")
        FileName = FileName.Replace(">", "_")
        FileName = FileName.Replace("|", "_")
    End Sub

    ''' <summary>
    ''' Grants the built-in Users group Modify rights on clsParameters.CommonAppDataPath by adding
    ''' one allow rule to the folder's existing access list. Files created in the folder inherit the
    ''' rule.
    ''' </summary>
    Sub Set_Folder_Permissions()
        ' Get a DirectorySecurity object that represents the 
        ' current security settings.
        Dim dirInfo As System.Security.AccessControl.DirectorySecurity = System.IO.Directory.GetAccessControl(clsParameters.CommonAppDataPath, System.Security.AccessControl.AccessControlSections.Access)
        Dim UniversalIdentitySid = New SecurityIdentifier("S-1-0-0")
        ' Add the FileSystemAccessRule to the security settings. 
        Dim sid As New SecurityIdentifier(WellKnownSidType.BuiltinUsersSid, UniversalIdentitySid)
        Dim accessRule As New FileSystemAccessRule(sid, FileSystemRights.Modify, _
            InheritanceFlags.ObjectInherit, PropagationFlags.None, _
            AccessControlType.Allow)
        dirInfo.AddAccessRule(accessRule)
        ' Set the new access settings.
        System.IO.Directory.SetAccessControl(clsParameters.CommonAppDataPath, dirInfo)

    End Sub

    ''' <summary>
    ''' Thin wrapper over FastZip.CreateZip. Filter narrows which files in SourceDirectory are
    ''' packed.
    ''' </summary>
    Sub CreateZipFile(ByVal ZipFileName As String, ByVal SourceDirectory As String, Optional ByVal Recurse As Boolean = False, Optional ByVal Filter As String = "")
        Dim FZip As New FastZip
        FZip.CreateZip(ZipFileName, SourceDirectory, Recurse, Filter)
    End Sub

    ''' <summary>
    ''' Thin wrapper over FastZip.ExtractZip. FileFilter narrows which entries are extracted.
    ''' </summary>
    Sub ExtractZipFile(ByVal ZipFileName As String, ByVal DestinationFolderPath As String, Optional ByVal FileFilter As String = "")
        Dim FZip As New FastZip
        FZip.ExtractZip(ZipFileName, DestinationFolderPath, FileFilter)
    End Sub

    ''' <summary>
    ''' Imports a comma-delimited frequency file, matching each frequency against fourteen preset
    ''' models looked up by Guid, and adds the resulting systems through Read_Text_File.
    ''' </summary>
    Sub Read_BTR_Text_File()
        Dim sfdSave As New OpenFileDialog
        Dim strFileName As String = ""
        Dim Result As Integer
        Dim guidKey As Guid

        sfdSave.Multiselect = False
        sfdSave.Title = "Open File"
        sfdSave.Filter = "Comma Seperated Value File (*.csv)|*.csv|All files (*.*)|*.*"
        sfdSave.DefaultExt = ".csv"
        sfdSave.AddExtension = True
        sfdSave.FileName = strFileName

        Result = sfdSave.ShowDialog()
        If Result = vbOK Then
            strFileName = sfdSave.FileName
        ElseIf Result = vbCancel Then
            Exit Sub
        End If

        'Read the existing preset models for the imported ranges into a list...
        Dim existingListofModels As New List(Of clsSystem)
        guidKey = New Guid("{D2A68C06-87DA-4673-A220-6328C9B30664}") '1-72
        ' The list is searched by range limits in Determine_Imported_System_Range, which takes the
        ' first match, so list order decides which model wins where ranges overlap.
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{7B444089-E364-416d-AB06-05A15997C982}") '74.8-75.23
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{ED50DC2C-1EFA-4f50-B0F3-E36C38C5E7A5}") '108-118
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{5FE274A2-CE87-43b2-B853-0EAF5025CF11}") '215-225
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{AF973DCE-4292-4266-AB6D-1A413FD12AB1}") '608-614
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{94121A74-1535-4ae2-9807-864EDF0B1D80}") '614-620
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{B44138EB-B18E-4a66-8579-BE087F5A7814}") '620-632
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{F13C5895-D4BA-4b5a-AFD7-CB89FBC84817}") '632-638
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{0A00AF5C-20F5-4392-976F-643592A1CD34}") '638-644
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{BEB38730-1935-45e0-A0CE-B252C2BE015D}") '644-650
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{2C2994B5-8E20-40b2-93CD-C5C4D16D426D}") '650-656
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{26DE7691-FB93-42f3-985A-E9E6AC92196D}") '656-662
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{FE6E9FCD-76CC-45ec-AEB2-982C8B36DFC7}") '662-668
        existingListofModels.Add(PresetModels(guidKey))
        guidKey = New Guid("{6AAEB07C-C1DF-4418-887D-6A8331AE6FF2}") '668-674
        existingListofModels.Add(PresetModels(guidKey))

        Call Read_Text_File(strFileName, existingListofModels, ",")

    End Sub

    ''' <summary>
    ''' Runs the same import as Read_BTR_Text_File with caller-supplied models and delimiter. It
    ''' returns the number of systems added, or 0 on cancel, because Exit Function leaves the
    ''' Integer default.
    ''' </summary>
    Function Read_CSV_Text_File(ByVal ListofRanges As List(Of clsSystem), ByVal DelimitChar As Char) As Integer
        Dim sfdSave As New OpenFileDialog
        Dim strFileName As String = ""
        Dim Result As Integer

        sfdSave.Multiselect = False
        sfdSave.Title = "Open File"
        sfdSave.Filter = "Comma Separated Value File (*.csv)|*.csv|All files (*.*)|*.*"
        sfdSave.DefaultExt = ".csv"
        sfdSave.AddExtension = True
        sfdSave.FileName = strFileName

        Result = sfdSave.ShowDialog()
        If Result = vbOK Then
            strFileName = sfdSave.FileName
        ElseIf Result = vbCancel Then
            Exit Function
        End If

        Return Read_Text_File(strFileName, ListofRanges, DelimitChar)

    End Function

    ''' <summary>
    ''' Parses a delimited file in which a row with a non-numeric, non-empty first field starts a
    ''' new zone, and a row starting with a number lists frequencies. Each numeric field becomes a
    ''' system copied from the matching model, with that frequency, the current zone, status 2, and
    ''' an assignment number. Any error shows a message and returns the count so far, leaving the
    ''' earlier systems in RFSystems.
    ''' </summary>
    Function Read_Text_File(ByVal Filename As String, ByVal ListOfModels As List(Of clsSystem), ByVal DelimitChar As Char) As Integer
        Dim currentRow() As String
        Dim CurrentFreq As String
        Dim ImportedFrequency As Single
        Dim ImportCount As Integer = 0
        Dim ZoneCount As Integer
        Dim strZone As String = ""


        ZoneCount = 1
        Try
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Filename)
                MyReader.SetDelimiters(DelimitChar)
                While Not MyReader.EndOfData
                    currentRow = MyReader.ReadFields()
                    ' A row whose first field is empty neither changes the zone nor counts as a
                    ' frequency row, so it leaves the numbering unchanged.
                    If Not IsNumeric(currentRow(0)) Then
                        If Len(currentRow(0)) > 0 Then
                            'Assign current zone to strZone
                            strZone = currentRow(0)
                            ZoneCount = 1
                        End If

                    Else
                        For Each CurrentFreq In currentRow
                            If IsNumeric(CurrentFreq) Then
                                ImportedFrequency = CType(CurrentFreq, Single)
                                Dim newSystem As clsSystem = Determine_Imported_System_Range(ImportedFrequency, ListOfModels)

                                newSystem.Freq = ImportedFrequency
                                newSystem.Zone = strZone
                                ' Every frequency in a row shares one assignment, and the counter
                                ' moves only per row. For example, after a 'Stage A' row,
                                ' '470.1,470.3' gives two systems numbered '01', and the next
                                ' row's systems are numbered '02'.
                                newSystem.Assignment = Format(ZoneCount, "###00")
                                newSystem.Status = 2
                                RFSystems.Add(newSystem)
                                ImportCount = ImportCount + 1
                            End If
                        Next
                        ZoneCount = ZoneCount + 1
                    End If

                End While
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format("An error occurred during the import attempt.  The error message is: {0}", ControlChars.NewLine & ControlChars.NewLine & ex.Message)
            MsgBox(msg, MsgBoxStyle.Exclamation, "Import Error")
        End Try
        Return ImportCount
    End Function

    ''' <summary>
    ''' Returns a new system copied from the first model whose inclusive range contains freq. When
    ''' no model matches, the fresh default clsSystem is returned without any copy.
    ''' </summary>
    Private Function Determine_Imported_System_Range(ByVal freq As Single, ByVal ListOfModels As List(Of clsSystem)) As clsSystem
        Dim colTemp As IEnumerable(Of clsSystem) _
          = From models As clsSystem In ListOfModels _
          Where freq >= models.LowerRangeLimit And freq <= models.UpperRangeLimit _
          Select models

        Dim SystemModel As New clsSystem
        If colTemp(0) IsNot Nothing Then colTemp(0).CopyTo(SystemModel)

        Return SystemModel
    End Function

    ''' <summary>
    ''' Lets a coordination or zone file build only the program's own types (DRALAVIA.*) and the
    ''' ArrayList that holds them; any other type is refused.
    ''' </summary>
    Private Class DataFileBinder
        Inherits SerializationBinder

        ''' <summary>
        ''' Returns the type to build for each name in the stream: ArrayList by its exact full name,
        ''' or a type from this assembly whose name begins with the program namespace. Anything else
        ''' throws SerializationException, which Read_Data reports as a failed read. The assembly
        ''' name stored in the stream is ignored, so lookup uses only this assembly.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(ArrayList).FullName Then Return GetType(ArrayList)
            Dim DataType As Type = Nothing
            If typeName.StartsWith("DRALAVIA.", StringComparison.Ordinal) Then DataType = GetType(DataFileBinder).Assembly.GetType(typeName, False)
            If DataType Is Nothing Then Throw New SerializationException("The file holds a type that is not one of the program's data types: " & typeName)
            Return DataType
        End Function
    End Class

End Module
End Namespace
