' Wraps one SKCLNET.LFile license file named dralavia.ini in the application directory. The file
' is opened either through EZTrial2 in Check_License or on demand through Open_LFile, and the
' class exposes demo and professional status, two option flags and registration fields.
' LFile_StatusChanged runs both on the library's StatusChanged event and directly after each
' change made here. It re-derives IsDemo, IsProfessional, the telex flag and the BTR1 flag from
' user number 3 and user options 1 and 2, then calls frmMain.ConfigureMenuOptions. Library errors
' raised as events are shown in message boxes, except for codes 0, 1 and 27.
Option Explicit On
Namespace DRALAVIA
Public Class clsPPlus

    ''' <summary>
    ''' First of three strings concatenated into the license file password; EZTrial2 in
    ''' Check_License and Open_LFile both use that concatenation.
    ''' </summary>
    Private strA As String = "LICENSE_KEY_PART"
    ''' <summary>
    ''' WithEvents lets LFile_StatusChanged and lFile_Errors receive this instance's StatusChanged
    ''' and Error events.
    ''' </summary>
    Private WithEvents LFile As New SKCLNET.LFile
    ''' <summary>
    ''' The full path is built from the application's directory when the object is created.
    ''' </summary>
    Private strLFilePath As String = My.Application.Info.DirectoryPath & "\dralavia.ini"
    ''' <summary>
    ''' This class only ever assigns it from LFile.IsDemo when that value is True, so once True it
    ''' stays True for the life of the object.
    ''' </summary>
    Public IsDemo As Boolean
    Public IsProfessional As Boolean
    Private _TelexOptions As Boolean = False
    Private _BTR1 As Boolean = False

    Private Const constPRODUCTID As Int32 = 79936
    Private Const constPRODUCTNAME As String = "Intermodulation Analysis System"
    ''' <summary>
    ''' License_ID returns this ID when the file stores none, and License_Password compares against
    ''' it to choose the fixed password.
    ''' </summary>
    Friend Const constGenericLicenseID As Int32 = 512869

    Public Shared ReadOnly Property ProductID() As Int32
        Get
            Return (constPRODUCTID)
        End Get
    End Property

    Public Property AllowBTR1() As Boolean
        Get
            Return (_BTR1)
        End Get
        Set(ByVal Value As Boolean)
            _BTR1 = Value
        End Set
    End Property
    Public ReadOnly Property TelexOptions() As Boolean
        Get
            Return (_TelexOptions)
        End Get
    End Property

    Public Shared ReadOnly Property ProductName() As String
        Get
            Return (constPRODUCTNAME)
        End Get
    End Property

    ''' <summary>
    ''' Bit 99 is handled separately, and any other number is passed to SetUserOption. Both paths
    ''' call LFile_StatusChanged directly, so the flags and menus reflect the change at once.
    ''' </summary>
    Public Sub ChangeUserOptions(ByVal Bit As Int32, ByVal Value As Boolean)

        If (Bit = 99) Then 'Deactivation of Computer - return to 0 activations 
            ' Clearing user number 3, setting today as the soft expiry and switching to mode "P"
            ' leaves LFile_StatusChanged to decide the product level again from DaysLeft.
            LFile.SetUserNumber(3, 0)
            LFile.ExpireDateSoft = Now.ToShortDateString
            LFile.ExpireMode = "P"
            LFile_StatusChanged(False)
        Else
            LFile.SetUserOption(Bit, Value)
            LFile_StatusChanged(False)
        End If

    End Sub

    Public Sub DeactivateComputerID(ByVal ComputerID As Int32)
        'Deactivates all activations for this ComputerID.  
        'ComputerID should normally be retrieved before Upgrade_License is invoked.
        If (LFile.CPCompNo = ComputerID) Then
            ' Same reset as ChangeUserOptions with bit 99, run only when the file's computer
            ' number matches the one given.
            LFile.SetUserNumber(3, 0)
            LFile.ExpireDateSoft = Now.ToShortDateString
            LFile.ExpireMode = "P"
            LFile_StatusChanged(False)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when EZTrial2 returns nonzero. LFile_StatusChanged runs before the result
    ''' is examined, so IsDemo, IsProfessional and the menus are set even when the check fails.
    ''' </summary>
    Public Function Check_License() As Boolean

        Dim EZT2Ret As Long

        Const strError As String = vbCrLf & vbCrLf & "DRALAVIA cannot start and will now close.  " &
                                   "Please contact technical support for assistance."
        ' These settings are made before EZTrial2 so that they apply to the file that call opens.
        LFile.StatusChkInterval = 0
        LFile.EZTrial = True
        EZT2Ret = LFile.EZTrial2(0, strLFilePath, strA & str21 & strT2, 0)

        LFile.Name = strLFilePath 'for debugging
        LFile_StatusChanged(False)

        If EZT2Ret = 0 Then 'an error occured
            Select Case LFile.LastErrorNumber
                Case 15
                    MsgBox("Error: " & LFile.LastErrorNumber & ", The license file is missing." & strError)
                Case 3
                    MsgBox("Error: " & LFile.LastErrorNumber & ", " & LFile.LastErrorString &
                           "." & vbCrLf & "DRALAVIA requires the current user account to have local 'Power User'" &
                           " permissions or higher.")
                ' Codes 0 and 1 show no message but still make the function return False.
                Case 0, 1
                Case Else
                    MsgBox("Error: " & LFile.LastErrorNumber & ", " & LFile.LastErrorString & strError)
            End Select
            Check_License = False
        Else
            Check_License = True
        End If

        ' Same classification as in LFile_StatusChanged: demo means not professional; otherwise
        ' user number 3 equal to 1 means professional and any other value does not.
        If LFile.IsDemo = True Then
            Me.IsDemo = LFile.IsDemo
            Me.IsProfessional = False
        Else
            If LFile.GetUserNumber(3) = 1 Then
                Me.IsProfessional = True
            Else
                Me.IsProfessional = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets the check interval, password, open flags and file name on LFile; the other members call
    ''' it whenever IsLFOpen is False.
    ''' </summary>
    Private Sub Open_LFile()

        LFile.StatusChkInterval = 0
        LFile.LFPassword = strA & str21 & strT2
        LFile.LFOpenFlags = 0
        LFile.LFName = strLFilePath

    End Sub

    Public Sub Upgrade_License()

        ' Opens the file if needed, then shows the library's trigger-code dialog.
        If Not LFile.IsLFOpen Then Call Open_LFile()

        LFile.UseEZTrigger = True
        LFile.ShowEZTriggerDlg(0, 0)


    End Sub

    ''' <summary>
    ''' Opens the file on demand, unlike Computer_ID, which reads CPCompNo without opening it.
    ''' </summary>
    Public ReadOnly Property Days_Left() As Int32

        Get

            'Returns the number of days until there are no more activations 
            Dim Os As Int32

            If Not LFile.IsLFOpen Then Call Open_LFile()
            Os = LFile.DaysLeft

            Return (Os)

        End Get

    End Property

    ''' <summary>
    ''' The count is kept with GetSetting and SaveSetting under the application name, section
    ''' "Startup", key "StartCount", and a missing key reads as 0. The setter ignores Value and
    ''' writes the stored count plus one, so any assignment after a stored 4 leaves 5.
    ''' </summary>
    Public Property Execution_Count() As Int32
        Get
            Return (CInt(GetSetting(Application.ProductName, "Startup", "StartCount", CStr(0))))
        End Get
        Set(ByVal Value As Int32)
            'The VB6 code reversed (incorrectly) these values.
            Call SaveSetting(Application.ProductName, "Startup", "StartCount", CStr(Execution_Count + 1))
        End Set
    End Property

    Public ReadOnly Property Computer_ID() As Int32

        Get
            'Returns the computer-ID used to activate user. 
            Dim CompID As Int32
            CompID = LFile.CPCompNo
            Return (CompID)

        End Get

    End Property

    ''' <summary>
    ''' Demo status returns a fixed label at once; otherwise an empty company name is replaced by a
    ''' prompt. The setter writes straight to the file.
    ''' </summary>
    Public Property Reg_Name() As String

        Get
            If Me.IsDemo = True Then
                Return ("Non-Registered Demo")
            End If

            Dim os As String
            If Not LFile.IsLFOpen Then Call Open_LFile()
            os = LFile.RegCompany
            If Len(os) = 0 Then os = "Please update your Company Name"

            Return (os)
        End Get
        Set(ByVal Value As String)
            If Not LFile.IsLFOpen Then Call Open_LFile()
            LFile.RegCompany = Value

        End Set

    End Property

    ''' <summary>
    ''' Unlike Reg_Name, these address and phone accessors read and write LFile without first
    ''' opening it.
    ''' </summary>
    Public Property reg_Address1() As String

        Get
            'Returns the first line of the User's registered address. 

            If Me.IsDemo = True Then
                Return ("Visit www.productsite.example for more info.")
            End If

            Dim os As String
            os = LFile.RegAddress1
            If Len(os) = 0 Then os = "Address"
            Return (os)
        End Get
        Set(ByVal Value As String)
            LFile.RegAddress1 = Value
        End Set

    End Property
    Public Property reg_Address2() As String

        Get
            'Returns the second line of the User's registered address. 

            If Me.IsDemo = True Then
                Return ("")
            End If

            Dim os As String
            os = LFile.RegAddress2
            Return (os)
        End Get
        Set(ByVal Value As String)
            LFile.RegAddress2 = Value
        End Set

    End Property

    Public Property reg_Address3() As String

        Get
            'Returns the third line of the User's registered address. 

            If Me.IsDemo = True Then
                Return ("")
            End If

            Dim os As String
            os = LFile.RegAddress3
            If Len(os) = 0 Then os = " City, State and Zip"
            Return (os)
        End Get
        Set(ByVal Value As String)
            LFile.RegAddress3 = Value
        End Set

    End Property

    Public Property Reg_Phone1() As String

        Get
            'Returns the User's registered phone number.

            If Me.IsDemo = True Then
                Return ("555-555-0100")
            End If

            Dim os As String
            os = LFile.RegPhone1
            If Len(os) = 0 Then os = "000-000-0000"

            Return (os)
        End Get
        Set(ByVal Value As String)
            LFile.RegPhone1 = Value
        End Set

    End Property

    ''' <summary>
    ''' Reads numeric variable 28 from the file; 0 means no ID is stored, and the generic ID is
    ''' returned instead.
    ''' </summary>
    Public ReadOnly Property License_ID() As Int32

        Get
            'Returns the unique License-ID used to upgrade the user. 
            Dim LicID As Int32
            LicID = LFile.GetVarNum(28)
            If LicID = 0 Then
                LicID = constGenericLicenseID
            End If
            Return (LicID)
        End Get

    End Property

    ''' <summary>
    ''' Any ID equal to the generic one, whether stored or substituted, gets the fixed password; any
    ''' other ID gets character variable 33 from the file.
    ''' </summary>
    Public ReadOnly Property License_Password() As String

        Get

            'Returns the unique Password used to upgrade the user. 
            If License_ID = constGenericLicenseID Then
                Return ("GENERIC_LICENSE_PASSWORD")
            Else
                Return (LFile.GetVarChar(33))
            End If

        End Get

    End Property

    ''' <summary>
    ''' Runs on the library's StatusChanged event and when called directly; the startup argument is
    ''' not used.
    ''' </summary>
    Private Sub LFile_StatusChanged(ByVal startup As Boolean) Handles LFile.StatusChanged

        'Trap the change of user option events (3 = product options).
        'Set the user options accordingly. 
        Dim DaysLeft As Int32

        ' In mode "P", DaysLeft chooses the level. 16370 or more switches to mode "N" with user
        ' number 3 set to 1, and exactly 16369 switches to "N" with 0. A value of 0 changes
        ' nothing, and any other value, such as 30, sets 1 and leaves the mode at "P".
        If LFile.ExpireMode = "P" Then
            DaysLeft = LFile.DaysLeft
            If DaysLeft >= 16370 Then
                LFile.ExpireMode = "N"
                LFile.SetUserNumber(3, 1) 'set to professional product options
            ElseIf DaysLeft = 16369 Then
                LFile.ExpireMode = "N"
                LFile.SetUserNumber(3, 0)
            ElseIf DaysLeft = 0 Then
                'No action required.
            Else
                LFile.SetUserNumber(3, 1) 'set to professional product options
            End If
        End If

        ' User options 1 and 2 decide the telex and BTR1 flags, overwriting any value set earlier
        ' through AllowBTR1.
        If LFile.GetUserOption(1) Then
            _TelexOptions = True
        Else
            _TelexOptions = False
        End If

        If LFile.GetUserOption(2) Then
            _BTR1 = True
        Else
            _BTR1 = False
        End If

        If LFile.IsDemo = True Then
            Me.IsDemo = LFile.IsDemo
            Me.IsProfessional = False
        Else
            If LFile.GetUserNumber(3) = 1 Then
                Me.IsProfessional = True
            Else
                Me.IsProfessional = False
            End If
        End If

        ' Called last so that the menu configuration sees the flags just computed.
        frmMain.ConfigureMenuOptions()

    End Sub

    ''' <summary>
    ''' Codes 0, 1 and 27 stay silent, code 15 gets a fixed missing-file text, and any other code
    ''' shows the library's number and text.
    ''' </summary>
    Private Sub lFile_Errors() Handles LFile.[Error]


        Dim ErrStr As String = ""

        Select Case LFile.LastErrorNumber
            Case 0, 1
            Case 15
                ErrStr = "Error: " & LFile.LastErrorNumber & vbCrLf & vbCrLf & "The license file for DRALAVIA is missing." & vbCrLf & "Please contact Support@productsite.example for assistance."
            Case 27
                'No action required
            Case Else
                ErrStr = "Error: " & LFile.LastErrorNumber & ", " & LFile.LastErrorString
        End Select
        If Len(ErrStr) > 0 Then 'an error occured
            MsgBox(ErrStr)
        End If


    End Sub

    Public Sub SetPermissions()
        'Need to set Windows permissions so that anyone who uses this computer can access the reg file.

        'since we're using the EZTrial system, you need to specify premissions 
        '(current machine, to include all users) when
        'creating the license, and the file will automatically have the permissions. 

        LFile.EZTrial = True
        ' EZTrial is set to True before opening, as Check_License does before EZTrial2.
        Open_LFile()
    End Sub
End Class
End Namespace
