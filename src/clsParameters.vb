Imports System.Runtime.Serialization

Namespace DRALAVIA

' <summary>
' Stores general parameter settings
' </summary>
<Serializable()>
Friend Class clsParameters
   Public Const constBasicEditionSystems As Integer = 30

#Region " - Private constants - "

   ' ********************
   ' * GRAPH PARAMETERS *
   ' ********************
   <NonSerialized()>
   Private Const constFREQSTEP As Double = 0.025 ' Frequencies are rounded to 1/40th MHz.

   <NonSerialized()>
   Private Const constUHFIMD3 As Double = 0.099 ' This is used to create two channel lines per channel:
   ' (The width of an IMD3 window in UHF)

   <NonSerialized()>
   Private Const constUHFIMD3tx3 As Double = 0.049 ' This is used to create two channel lines per channel:
   ' (The width of an IMD3 window in UHF)
   
   <NonSerialized()>
   Private Const constUHFIMD5 As Double = 0.089 ' (The width of an IMD5 window in UHF)

   <NonSerialized()>
   Private Const constUHFIMD7 As Double = 0.079 ' (The width of an IMD7 window in UHF)

   <NonSerialized()>
   Private Const constUHFBANDWIDTH As Double = 0.299 ' The channel width used in defining boundary channels. (not currently used)

   <NonSerialized()>
   Private Const constVHFIMD3 As Double = 0.049 ' This is used to create two channel lines per channel
   ' (The width of an IMD3 window in VHF)

   <NonSerialized()>
   Private Const constVHFIMD3tx3 As Double = 0.019 ' This is used to create two channel lines per channel
   ' (The width of an IMD3 window in VHF)

   <NonSerialized()>
   Private Const constVHFIMD5 As Double = 0.039 ' (The width of an IMD5 window in VHF)

   <NonSerialized()>
   Private Const constVHFIMD7 As Double = 0.029 ' (The width of an IMD7 window in VHF)

   <NonSerialized()>
   Private Const constVHFBANDWIDTH As Double = 0.199 ' The channel width used in defining boundary channels. (not currently used)

#End Region

#Region " - Private variables - "

   ' **************************
   ' * COORDINATION PARAMETERS *
   ' **************************

   <NonSerialized()>
   Private Const constPICTURELOWSep As Long = 7500 ' (API 2A value was 2000 which is very close to FCC figure of 10000)

   <NonSerialized()>
   Private Const constPICTUREHIGHSep As Long = 10000 ' (Original API2 value was 250 which is roughly -65dBm/MHz)

   <NonSerialized()>
   Private Const constCOLORSep As Long = 4000 ' ATSC document refers to 14dB ratio in 6 MHz bandwidth = 8.5dB/3MHz
   ' Current calculations use 200kHz bandwidth
   ' = 4MHz bandwidth (3MHz in ATSC doc) +10log(200kHz/3MHz) = 4000-10log(15) = 8.8dB/3MHz


   <NonSerialized()>
   Private Const const3rdBypassWindow As Long = 1000000

   <NonSerialized()>
   Private Const const3TX3rdBypassWindow As Long = 400000

   <NonSerialized()>
   Private Const constEnable3rdBypassWindow As Boolean = False

   <NonSerialized()>
   Private Const constEnable3TX3rdBypassWindow As Boolean = True

   ' test values default to true
   <NonSerialized()>
   Private Const constTestIMD3 As Boolean = True

   <NonSerialized()>
   Private Const constTestIMD3tx3 As Boolean = True

   <NonSerialized()>
   Private Const constTestIMD5 As Boolean = True

   <NonSerialized()>
   Private Const constTestIMD7 As Boolean = False


   <NonSerialized()>
   Private Const constTestColor As Boolean = True

   ' graph IMD values defaults to true
   <NonSerialized()>
   Private Const constGraphIMD3 As Boolean = True

   <NonSerialized()>
   Private Const constGraphIMD3tx3 As Boolean = True

   <NonSerialized()>
   Private Const constGraphIMD5 As Boolean = True

   <NonSerialized()>
   Private Const constGraphWarningLines As Boolean = True

   <NonSerialized()>
   Private Const constGraphTVChLines As Boolean = True

   <NonSerialized()>
   Private Const constGraphDTV As Boolean = True

   <NonSerialized()>
   Private Const constGraphNTSC As Boolean = True

   <NonSerialized()>
   Private Const constGraphCandidate As Boolean = True

   ' ***************************
   ' * STRING LENGTH CONSTANTS *
   ' ***************************

   ' Zone name constants
   <NonSerialized()>
   Private Const constDEFAULTZONE As String = "Zone 1"

   <NonSerialized()>
   Private Const constDEFAULTASSIGNMENT As String = "Unassigned"

   ' Maximum lengths for string data
   <NonSerialized()>
   Private Const constZoneLength As Integer = 50

   <NonSerialized()>
   Private Const constAssignmentLength As Integer = 50

   <NonSerialized()>
   Private Const constModelLength As Integer = 20

   <NonSerialized()>
   Private Const constsNameLength As Integer = 25

   <NonSerialized()>
   Private Const constMakeLength As Integer = 15

   <NonSerialized()>
   Private Const constRangeLength As Integer = 15

   <NonSerialized()>
   Private Const constChannelLength As Integer = 15

   <NonSerialized()>
   Private Const constCustomerLength As Integer = 50

   <NonSerialized()>
   Private Const constContactNameLength As Integer = 30

   <NonSerialized()>
   Private Const constPhoneNumberLength As Integer = 20

   <NonSerialized()>
   Private Const constFaxNumberLength As Integer = 20

   <NonSerialized()>
   Private Const constEmailLength As Integer = 50

   ' Miscellaneous
   <NonSerialized()>
   Private Const constShowNameLength As Integer = 50 ' The longest show name length

   ' System Settings
   <NonSerialized()>
   Private Const constIMDSettings As String = "Default_IMD_Settings" ' Subkey with default IMD settings

   <NonSerialized()>
   Private Const constStartupSettings As String = "Startup" ' Subkey with default schedule settings

   <NonSerialized()>
   Private Const constTVDataExtension As String = ".tvDat" ' Defines the extension for files

   <NonSerialized()>
   Private Const constTVDataDownloadURL As String = "http://www.tvdata.example/dralavia/fcc/"

   ' Color Configuration Settings
   <NonSerialized()>
   Private Const constGraphSettings As String = "GraphSettings" ' Program Key for Graph Settings

#End Region

#Region " - Public Variables - "

   ''' <summary>
   ''' These default colors are both the read fallbacks and the comparison values when saving. A
   ''' saved color equal to its default is removed from the registry, so changing a default here
   ''' also changes the color seen by users who never picked one.
   ''' </summary>
   <NonSerialized()>
   Public defaultFreq_Color As System.Drawing.Color = System.Drawing.Color.FromName("Blue")

   <NonSerialized()>
   Public defaultDTV_Color As System.Drawing.Color = System.Drawing.Color.FromName("Yellow")

   <NonSerialized()>
   Public defaultNTSC_Color As System.Drawing.Color = System.Drawing.Color.FromName("BlueViolet")

   <NonSerialized()>
   Public defaultTV_Ch_Color As System.Drawing.Color = System.Drawing.Color.FromName("Gray")

   <NonSerialized()>
   Public defaultActiveColor As Color = Color.FromName("White")

   <NonSerialized()>
   Public defaultGraph_Background_Color As System.Drawing.Color = System.Drawing.Color.FromName("Pink")

   <NonSerialized()>
   Public defaultIMD3_Color As System.Drawing.Color = System.Drawing.Color.FromName("Red")

   <NonSerialized()>
   Public defaultIMD3tx3_Color As System.Drawing.Color = System.Drawing.Color.FromName("DarkRed")

   <NonSerialized()>
   Public defaultIMD5_Color As System.Drawing.Color = System.Drawing.Color.FromName("Green")

   <NonSerialized()>
   Public defaultCandidate_Color As System.Drawing.Color = System.Drawing.Color.FromName("Aqua")

   <NonSerialized()>
   Public defaultGraph_Zoom_Cursor_Color As System.Drawing.Color = System.Drawing.Color.FromName("Black")

   <NonSerialized()>
   Public defaultGraph_Range_Cursor_Color As System.Drawing.Color = System.Drawing.Color.FromName("White")

   ''' <summary>
   ''' The graph band defaults also serve as the fallback for the coordination range getters when a
   ''' range is unset.
   ''' </summary>
   <NonSerialized()>
   Private defaultUHFLow As Integer = 450

   <NonSerialized()>
   Private defaultUHFHigh As Integer = 832

   <NonSerialized()>
   Private defaultVHFLow As Integer = 169

   <NonSerialized()>
   Private defaultVHFHigh As Integer = 220

#Region " - TV Graphing Settings - "

   ''' <summary>
   ''' Registry section holding the analog and digital broadcast type codes.
   ''' </summary>
   <NonSerialized()>
   Public Const constBroadcastTypeSettings As String = "BroadcastTypeSettings"

   <NonSerialized()>
   Public defaultAnalogBroadcastType As Analog_Broadcast_Type = Analog_Broadcast_Type.NTSC

   <NonSerialized()>
   Public defaultDigitalBroadcastType As Digital_Broadcast_Type = Digital_Broadcast_Type.ATSC

#End Region

   ' this is the default starting lat/long.
   <NonSerialized()>
   Public defaultLatNS As String = "N"

   <NonSerialized()>
   Public defaultLongEW As String = "W"

   ' these variables determine what is graphed in Intermodulation Graph.
   <NonSerialized()>
   Public gblnGraphIMD As Boolean

   <NonSerialized()>
   Public gblnGraphIMD3 As Boolean

   <NonSerialized()>
   Public gblnGraphIMD3tx3 As Boolean

   <NonSerialized()>
   Public gblnGraphIMD5 As Boolean

   <NonSerialized()>
   Public gblnGraphWarningLines As Boolean

   <NonSerialized()>
   Public gblnGraphTVChLines As Boolean

   <NonSerialized()>
   Public gblnGraphDTV As Boolean

   <NonSerialized()>
   Public gblnGraphNTSC As Boolean

   <NonSerialized()>
   Public gblnGraphCandidate As Boolean

   <NonSerialized()>
   Private intPrintFormat As Integer

   ' Graph Range parameters:
   <NonSerialized()>
   Public pathModelInfo As String

   <NonSerialized()>
   Public sglFreqStep As Single

#End Region

#Region " Private Variables "

   ' Graph TV Color parameters:
   <NonSerialized()>
   Private cDTV_Color As System.Drawing.Color
   <NonSerialized()>
   Private cNTSC_Color As System.Drawing.Color
   <NonSerialized()>
   Private cTV_Ch_Color As System.Drawing.Color
   <NonSerialized()>
   Private cActive_Color As Color
   <NonSerialized()>
   Private cIMD3_Color As System.Drawing.Color
   <NonSerialized()>
   Private cIMD3tx3_Color As System.Drawing.Color
   <NonSerialized()>
   Private cIMD5_Color As System.Drawing.Color
   <NonSerialized()>
   Private cFreq_Color As System.Drawing.Color
   <NonSerialized()>
   Private cCandidate_Color As System.Drawing.Color
   <NonSerialized()>
   Private cGraph_Background_Color As System.Drawing.Color
   <NonSerialized()>
   Private cGraph_Cursor_Color As System.Drawing.Color
   <NonSerialized()>
   Private cGraph_Zoom_Cursor_Color As System.Drawing.Color
   <NonSerialized()>
   Private cGraph_Range_Cursor_Color As System.Drawing.Color

   ' these values determine the starting UHF/VHF intermodulation graph limits
   <NonSerialized()>
   Private mvarsngUHFLow As Single

   <NonSerialized()>
   Private mvarsngUHFHigh As Single

   <NonSerialized()>
   Private mvarsngVHFLow As Single

   <NonSerialized()>
   Private mvarsngVHFHigh As Single

   ' TV data download settings
   <NonSerialized()>
   Private mvarTVData_Download_URL As String

   <NonSerialized()>
   Private mvarTVDataIndexFileName As String

   ' starting lat/long hemispheres
   <NonSerialized()>
   Private mvarLatNS As String

   <NonSerialized()>
   Private mvarLongEW As String

#End Region

   ' *************************
   ' * INTERFERENCE SETTINGS *
   ' *************************
   Public sglUHFIMD3 As Single

   Public sglUHFIMD3tx3 As Single

   Public sglUHFIMD5 As Single

   Public sglUHFIMD7 As Single

   Public sglUHFBANDWIDTH As Single

   Public sglVHFIMD3 As Single

   Public sglvHFIMD3tx3 As Single

   Public sglVHFIMD5 As Single

   Public sglVHFIMD7 As Single

   Public sglVHFBANDWIDTH As Single

   Public gblnTestColor As Boolean

   Public gblnTestIMD3 As Boolean

   Public gblnTestIMD3tx3 As Boolean

   Public gblnTestIMD5 As Boolean

   Public gblnTestIMD7 As Boolean


   Public glngPictureLowSep As Long

   Public glngPictureHighSep As Long

   Public glngColorSep As Long

   Public glngIMDWindow As Long

   Public gblnEnableIMDWindow As Boolean

   ''' <summary>
   ''' OptionalField lets streams written before version 5 deserialize. These two fields then hold 0
   ''' and False until they are set.
   ''' </summary>
   <OptionalField(VersionAdded:=5)>
   Public glng3TXIMDWindow As Long

   <OptionalField(VersionAdded:=5)>
   Public gblnEnable3TXIMDWindow As Boolean

#Region " - Package Version 4.01 - "


   ' the graphing coordination range
   <OptionalField(VersionAdded:=1)>
   Private mvarsngUHFRangeStart As Single

   ''' <summary>
   ''' The range fields are optional in the stream. Older data leaves them at 0, which the Range
   ''' getters treat as unset.
   ''' </summary>
   <OptionalField(VersionAdded:=1)>
   Private mvarsngUHFRangeEnd As Single

   ' the graphing coordination range
   <OptionalField(VersionAdded:=1)>
   Private mvarsngVHFRangeStart As Single

   <OptionalField(VersionAdded:=1)>
   Private mvarsngVHFRangeEnd As Single

#Region " - Package Version 4.3 - "

   ''' <summary>
   ''' Optional from version 4. Older data leaves both broadcast types at 0, meaning NTSC and ATSC,
   ''' and the active zone at Nothing.
   ''' </summary>
   <OptionalField(VersionAdded:=4)>
   Private mvarAnalogBroadcastType As Analog_Broadcast_Type

   <OptionalField(VersionAdded:=4)>
   Private mvarDigitalBroadcastType As Digital_Broadcast_Type

   <OptionalField(VersionAdded:=4)>
   Private mvarActiveZone As String


#End Region

#End Region

#Region " Properties "

#Region " - Graph Properties - "

#Region " Zone Management "

   ''' <summary>
   ''' Stores the name of the zone currently in use
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks>This is used to automatically select the current zone
   ''' the next time the system is started. It will also be used to
   ''' display a "zone selected" message before the graph is actually 
   ''' used.</remarks>
   Public Property Active_Zone As String
      Get
         ' An empty or Nothing zone, as in data serialized before this field existed, resolves to
         ' the default zone name. The getter stores that name, so later reads return the same
         ' value.
         If mvarActiveZone = "" Then
            mvarActiveZone = DEFAULTZONE
         End If
         Return mvarActiveZone
      End Get
      Set(ByVal value As String)
         mvarActiveZone = value
      End Set
   End Property

#End Region

#Region " Broadcast Type "

   Friend Property AnalogBroadcastType As Analog_Broadcast_Type
      Get
         Return mvarAnalogBroadcastType
      End Get
      Set(value As Analog_Broadcast_Type)
         ' if value is unchanged, then quit.
         If value = mvarAnalogBroadcastType Then
            Exit Property
         End If

         ' Else update mvarBroadcastType and clear the NTSC array.
         mvarAnalogBroadcastType = value

         ' get channel width
         NTSC.Set_Channel_Width(mvarAnalogBroadcastType)

         ' Get rid of the entire current NTSC array.
         NTSC.Clear()

         'However, we don't just clear the graphical display.
         'This is because we generally load a new NTSC array right away.
         'We clear the display only if we don't put another array in its place.

         ' Also, remove all TV Channel markers from the Treeview
         frmMain.Treeview_UpdateTV()
      End Set
   End Property

   Friend WriteOnly Property SetAnalogBroadcastType As Integer
      Set(value As Integer)
         ' The integers are the enum values, the same numbers the registry holds. Any other value
         ' leaves the current type in place.
         Select Case value
            Case 0
               AnalogBroadcastType = Analog_Broadcast_Type.NTSC
            Case 1
               AnalogBroadcastType = Analog_Broadcast_Type.PAL_BG
            Case 5
               AnalogBroadcastType = Analog_Broadcast_Type.PAL_Aus
            Case 4
               AnalogBroadcastType = Analog_Broadcast_Type.PAL_DK
            Case 3
               AnalogBroadcastType = Analog_Broadcast_Type.PAL_I
            Case 2
               AnalogBroadcastType = Analog_Broadcast_Type.PAL_NM
         End Select
         ' This call runs even when the setter above exits early for an unchanged value. At
         ' startup the field already holds NTSC (0), so reading NTSC from the registry changes
         ' nothing in the setter. This line is what still applies the channel width.
         NTSC.Set_Channel_Width(AnalogBroadcastType)

      End Set
   End Property

   Public Property DigitalBroadcastType As Digital_Broadcast_Type
      Get
         Return mvarDigitalBroadcastType
      End Get
      Set(value As Digital_Broadcast_Type)
         ' if value is unchanged, then quit.
         If value = mvarDigitalBroadcastType Then
            Exit Property
         End If

         ' Else update mvarBroadcastType and clear the DTV array.
         mvarDigitalBroadcastType = value

         ' Get rid of the entire current DTV array.
         DTV.Clear()

         'However, we don't just clear the graphical display.
         'This is because we generally load a new DTV array right away.
         'We clear the display only if we don't put another array in its place.

         ' Also, remove all TV Channel markers from the Treeview
         frmMain.Treeview_UpdateTV()
      End Set
   End Property

   Public WriteOnly Property SetDigitalBroadcastType As Integer
      Set(value As Integer)
         ' Same mapping as the stored enum integers. A value outside 0 to 3 is ignored, and no DTV
         ' data is cleared.
         Select Case value
            Case 0
               DigitalBroadcastType = Digital_Broadcast_Type.ATSC
            Case 1
               DigitalBroadcastType = Digital_Broadcast_Type.DVB_T_6
            Case 2
               DigitalBroadcastType = Digital_Broadcast_Type.DVB_T_7
            Case 3
               DigitalBroadcastType = Digital_Broadcast_Type.DVB_T_8
         End Select
      End Set
   End Property

#End Region

#Region " Selectivity of Systems to test "

   Public Property TestColorCarrier() As Boolean
      Get
         Return gblnTestColor
      End Get
      Set(ByVal Value As Boolean)
         gblnTestColor = Value
      End Set
   End Property

   Public Property PrintFormat() As Integer
      Get
         Return intPrintFormat
      End Get
      Set(ByVal Value As Integer)
         intPrintFormat = Value
      End Set
   End Property

#End Region

#Region " Graphing values "

   ' DTV Graph Color Setting
   Public Property DTV_Color() As Color
      Get
         Return cDTV_Color
      End Get
      Set(ByVal Value As Color)
         cDTV_Color = Value
      End Set
   End Property

   ' NTSC Graph Color Setting
   Public Property NTSC_Color() As Color
      Get
         Return cNTSC_Color
      End Get
      Set(ByVal Value As Color)
         cNTSC_Color = Value
      End Set
   End Property

   ' TV Channel Graph Color Setting
   Public Property TV_Ch_Color() As Color
      Get
         Return cTV_Ch_Color
      End Get
      Set(ByVal Value As Color)
         cTV_Ch_Color = Value
      End Set
   End Property

   Public Property Active_Color() As Color
      Get
         Return cActive_Color
      End Get
      Set(ByVal Value As Color)
         cActive_Color = Value
      End Set
   End Property

   ' IMD3 Color Graph Color Setting
   Public Property IMD3_Color() As Color
      Get
         Return cIMD3_Color
      End Get
      Set(ByVal Value As Color)
         cIMD3_Color = Value
      End Set
   End Property

   Public Property IMD3tx3_Color() As Color
      Get
         Return cIMD3tx3_Color
      End Get
      Set(ByVal Value As Color)
         cIMD3tx3_Color = Value
      End Set
   End Property

   ' IMD5 Color Graph Color Setting
   Public Property IMD5_Color() As Color
      Get
         Return cIMD5_Color
      End Get
      Set(ByVal Value As Color)
         cIMD5_Color = Value
      End Set
   End Property

   ' Frequencies Graph Color Setting
   Public Property Freq_Color() As Color
      Get
         Return cFreq_Color
      End Get
      Set(ByVal Value As Color)
         cFreq_Color = Value
      End Set
   End Property

   ' This color represents frequencies that can be added to a coordination study
   Public Property Candidate_Color() As Color
      Get
         Return cCandidate_Color
      End Get
      Set(ByVal Value As Color)
         cCandidate_Color = Value
      End Set
   End Property

   ' Background Graph Color Setting
   Public Property Graph_Background_Color() As Color
      Get
         Return cGraph_Background_Color
      End Get
      Set(ByVal Value As Color)
         cGraph_Background_Color = Value
      End Set
   End Property

   ''' <summary>
   ''' This sets the cursor on the graph
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks>While the Zoom cursor is an on screen tool, the "cursor" is a 
   ''' an array which can be queried/searched. As a result, it needs to be set.
   ''' </remarks>
   Public Property Graph_Cursor_Color() As Color
      Get
         Return cGraph_Cursor_Color
      End Get
      Set(ByVal Value As Color)
         cGraph_Cursor_Color = Value
      End Set
   End Property

   ' Graph Zoom Cursor Color Setting
   Public Property Graph_Zoom_Cursor_Color() As Color
      Get
         Return cGraph_Zoom_Cursor_Color
      End Get
      Set(ByVal Value As Color)
         cGraph_Zoom_Cursor_Color = Value
      End Set
   End Property

   ' Graph range Cursor Color Setting
   Public Property Graph_Range_Cursor_Color() As Color
      Get
         Return cGraph_Range_Cursor_Color
      End Get
      Set(ByVal Value As Color)
         cGraph_Range_Cursor_Color = Value
      End Set
   End Property

   ' UHF Graph Shows from mvarsngUHFLow to mvarsngUHFHigh
   Public Property UHFGraphStart() As Single
      Get
         Return mvarsngUHFLow
      End Get
      Set(ByVal Value As Single)
         mvarsngUHFLow = Value
      End Set
   End Property

   ' UHF Graph Shows from mvarsngUHFLow to mvarsngUHFHigh
   Public Property UHFGraphEnd() As Single
      Get
         Return mvarsngUHFHigh
      End Get
      Set(ByVal Value As Single)
         mvarsngUHFHigh = Value
      End Set
   End Property

   ' VHF Graph Shows from mvarsngVHFLow to mvarsngVHFHigh
   Public Property VHFGraphStart() As Single
      Get
         Return mvarsngVHFLow
      End Get
      Set(ByVal Value As Single)
         mvarsngVHFLow = Value
      End Set
   End Property

   ' VHF Graph Shows from mvarsngVHFLow to mvarsngVHFHigh
   Public Property VHFGraphEnd() As Single
      Get
         Return mvarsngVHFHigh
      End Get
      Set(ByVal Value As Single)
         mvarsngVHFHigh = Value
      End Set
   End Property

   ' The UHF graphing coordination range (defaults to the UHF graph defaults)
   Public Property RangeUHFStart() As Single
      Get
         ' 0 means "not set". That is what a stream written before these optional fields existed
         ' holds. The getter replaces it with the graph default, e.g. 450, and stores it, so a
         ' real start of 0 cannot be kept.
         If mvarsngUHFRangeStart = 0 Then
            mvarsngUHFRangeStart = Default_UHFLow
         End If
         Return mvarsngUHFRangeStart
      End Get
      Set(ByVal Value As Single)
         mvarsngUHFRangeStart = Value
      End Set
   End Property

   Public Property RangeUHFEnd() As Single
      Get
         ' A stored 0 is treated as unset and becomes the UHF graph default end, 832.
         If mvarsngUHFRangeEnd = 0 Then
            mvarsngUHFRangeEnd = Default_UHFHigh
         End If
         Return mvarsngUHFRangeEnd
      End Get
      Set(ByVal Value As Single)
         mvarsngUHFRangeEnd = Value
      End Set
   End Property

   ' The VHF graphing coordination range (defaults to the VHF graph defaults)
   Public Property RangeVHFStart() As Single
      Get
         ' A stored 0 is treated as unset and becomes the VHF graph default start, 169.
         If mvarsngVHFRangeStart = 0 Then
            mvarsngVHFRangeStart = Default_VHFLow
         End If
         Return mvarsngVHFRangeStart
      End Get
      Set(ByVal Value As Single)
         mvarsngVHFRangeStart = Value
      End Set
   End Property

   Public Property RangeVHFEnd() As Single
      Get
         ' A stored 0 is treated as unset and becomes the VHF graph default end, 220.
         If mvarsngVHFRangeEnd = 0 Then
            mvarsngVHFRangeEnd = Default_VHFHigh
         End If
         Return mvarsngVHFRangeEnd
      End Get
      Set(ByVal Value As Single)
         mvarsngVHFRangeEnd = Value
      End Set
   End Property

#End Region

#Region " - Helper Properties - "

   ' The web site from which TV data is downloaded, always ending with "/"
   Public Property FCC_Data_URL() As String
      Get
         If mvarTVData_Download_URL = "" Then
            mvarTVData_Download_URL = constTVDataDownloadURL
         End If
         If mvarTVData_Download_URL.Substring(Len(mvarTVData_Download_URL) - 1, 1) = "/" Then
            Return mvarTVData_Download_URL
         End If
         Return mvarTVData_Download_URL & "/"
      End Get
      Set(ByVal value As String)
         mvarTVData_Download_URL = value
      End Set
   End Property

   Public Property LatNS() As String
      Get
         Return mvarLatNS
      End Get
      Set(ByVal value As String)
         mvarLatNS = value
      End Set
   End Property

   Public Property LongEW() As String
      Get
         Return mvarLongEW
      End Get
      Set(ByVal value As String)
         mvarLongEW = value
      End Set
   End Property

   Public Property TVDataIndexFile() As String
      Get
         Return mvarTVDataIndexFileName
      End Get
      Set(ByVal value As String)
         mvarTVDataIndexFileName = value
      End Set
   End Property

   Friend ReadOnly Property AnalogBroadcastTypeName As String
      Get
         Return Analog_Type_Name(mvarAnalogBroadcastType)
      End Get
   End Property

   Friend Shared ReadOnly Property AnalogBroadcastTypeName(Type As Analog_Broadcast_Type) As String
      Get
         Return Analog_Type_Name(Type)
      End Get
   End Property


   Private Shared ReadOnly Property Analog_Type_Name(Type As Analog_Broadcast_Type) As String
      Get
         ' A value outside the enum yields an empty string.
         Dim result As String = ""
         Select Case Type
            Case Analog_Broadcast_Type.NTSC
               Return "NTSC"
            Case Analog_Broadcast_Type.PAL_BG
               Return "PAL B/G, B/H"
            Case Analog_Broadcast_Type.PAL_I
               Return "PAL I"
            Case Analog_Broadcast_Type.PAL_NM
               Return "PAL N/M"
            Case Analog_Broadcast_Type.PAL_DK
               Return "PAL D/K"
            Case Analog_Broadcast_Type.PAL_Aus
               Return "PAL Australia"
         End Select
         Return result
      End Get
   End Property

   Public ReadOnly Property DigitalBroadcastTypeName As String
      Get
         Return Digital_Type_Name(mvarDigitalBroadcastType)
      End Get
   End Property

   Public Shared ReadOnly Property DigitalBroadcastTypeName(Type As Digital_Broadcast_Type) As String
      Get
         Return Digital_Type_Name(Type)
      End Get
   End Property


   Private Shared ReadOnly Property Digital_Type_Name(Type As Digital_Broadcast_Type) As String
      Get
         ' A value outside the enum yields an empty string.
         Dim result As String = ""
         Select Case Type
            Case Digital_Broadcast_Type.ATSC
               Return "ATSC (DTV)"
            Case Digital_Broadcast_Type.DVB_T_6
               Return "DVB-T (6 MHz)"
            Case Digital_Broadcast_Type.DVB_T_7
               Return "DVB-T (7 MHz)"
            Case Digital_Broadcast_Type.DVB_T_8
               Return "DVB-T (8 MHz)"
         End Select
         Return result
      End Get
   End Property

#End Region

   Public Shared ReadOnly Property CommonAppDataPath As String
      Get
         ' Ends with a backslash, so a file name can be appended directly.
         Return System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" &
            My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\"
      End Get
   End Property

   Public Shared ReadOnly Property BasicEditionSystemsLimit As Integer
      Get
         Return constBasicEditionSystems
      End Get
   End Property

#End Region 'Graph Properties

#End Region 'Properties

#Region " - Public Read Only Properties - "

   ''' <summary>
   ''' Unlike UHFGraphRange, this range has no minimum, so equal limits give 0.
   ''' </summary>
   Public ReadOnly Property VHFGraphRange() As Single
      Get
         Return mvarsngVHFHigh - mvarsngVHFLow
      End Get
   End Property

   Public ReadOnly Property UHFGraphRange() As Single
      Get

         ' Guards against a zero span. If start and end are equal, the end is raised by 0.001 and
         ' the getter returns 0.001. The field itself changes, so UHFGraphEnd reports the raised
         ' value afterwards. The VHF range has no such guard.
         If (mvarsngUHFHigh - mvarsngUHFLow) < 0.001 Then
            mvarsngUHFHigh += 0.001
         End If

         Return (mvarsngUHFHigh - mvarsngUHFLow)
      End Get
   End Property

#Region " - String Length Properties - "

   Public Shared ReadOnly Property RangeLength() As Integer
      Get
         Return constRangeLength
      End Get
   End Property

   Public Shared ReadOnly Property MakeLength() As Integer
      Get
         Return constMakeLength
      End Get
   End Property

   Public Shared ReadOnly Property ModelLength() As Integer
      Get
         Return constModelLength
      End Get
   End Property

   Public Shared ReadOnly Property AssignmentLength() As Integer
      Get
         Return constAssignmentLength
      End Get
   End Property

   Public Shared ReadOnly Property sNameLength() As Integer
      Get
         Return constsNameLength
      End Get
   End Property

   Public Shared ReadOnly Property ZoneLength() As Integer
      Get
         Return constZoneLength
      End Get
   End Property

   Public Shared ReadOnly Property ChannelLength() As Integer
      Get
         Return constChannelLength
      End Get
   End Property

#End Region 'String Length Properties

#End Region 'Public Read Only Properties

#Region " Shared Properties "

   ' ********************
   ' * GRAPH PARAMETERS *
   ' ********************

   Public Shared ReadOnly Property GraphTVChLines() As Boolean
      Get
         Return constGraphTVChLines
      End Get
   End Property

   Public Shared ReadOnly Property GraphWarningLines() As Boolean
      Get
         Return constGraphWarningLines
      End Get
   End Property

   Public Shared ReadOnly Property GraphIMD3() As Boolean
      Get
         Return constGraphIMD3
      End Get
   End Property

   Public Shared ReadOnly Property GraphIMD3tx3() As Boolean
      Get
         Return constGraphIMD3tx3
      End Get
   End Property

   Public Shared ReadOnly Property GraphCandidate() As Boolean
      Get
         Return constGraphCandidate
      End Get
   End Property

   Public Shared ReadOnly Property GraphIMD5() As Boolean
      Get
         Return constGraphIMD5
      End Get
   End Property

   Public Shared ReadOnly Property GraphNTSC() As Boolean
      Get
         Return constGraphNTSC
      End Get
   End Property

   Public Shared ReadOnly Property GraphDTV() As Boolean
      Get
         Return constGraphDTV
      End Get
   End Property

   Public Shared ReadOnly Property DEFAULTZONE() As String
      Get
         Return constDEFAULTZONE
      End Get
   End Property

   Public Shared ReadOnly Property DEFAULTASSIGNMENT() As String
      Get
         Return constDEFAULTASSIGNMENT
      End Get
   End Property

   ' OET Bulletin 69 protection ratio, 22dB (averaged value), is converted to the FCC standard of 9.4
   ' 9.4 should be added to required distance separation at normal power increases.
   ' The distance separation chart is based on 1000m(1Km), so we convert dB/3NTSCMHz to dB/MHz
   Public Shared ReadOnly Property COLORSep() As Double
      Get
         Return constCOLORSep
      End Get
   End Property
   Public Shared ReadOnly Property PICTUREHIGHSep() As Double
      Get
         Return constPICTUREHIGHSep
      End Get
   End Property
   Public Shared ReadOnly Property PICTURELOWSep() As Single
      Get
         Return constPICTURELOWSep
      End Get
   End Property

   ''' <summary>
   ''' The built-in step. sglFreqStep holds the value read from the registry, with this as its
   ''' default.
   ''' </summary>
   Public Shared ReadOnly Property FREQSTEP() As Single
      Get
         Return constFREQSTEP
      End Get
   End Property

#Region " - Default Values For Program Settings - "

   Public ReadOnly Property Default_VHFHigh() As Single
      Get
         Return defaultVHFHigh
      End Get
   End Property

   Public ReadOnly Property Default_VHFLow() As Single
      Get
         Return defaultVHFLow
      End Get
   End Property

   Public ReadOnly Property Default_UHFHigh() As Single
      Get
         Return defaultUHFHigh
      End Get
   End Property

   Public ReadOnly Property Default_UHFLow() As Single
      Get
         Return defaultUHFLow
      End Get
   End Property
#End Region

   ' *** Default Testing Conditions ***
   Public Shared ReadOnly Property TestColor() As Boolean
      Get
         Return constTestColor
      End Get
   End Property
   Public Shared ReadOnly Property TestIMD7() As Boolean
      Get
         Return constTestIMD7
      End Get
   End Property
   Public Shared ReadOnly Property TestIMD5() As Boolean
      Get
         Return constTestIMD5
      End Get
   End Property
   Public Shared ReadOnly Property TestIMD3tx3() As Boolean
      Get
         Return constTestIMD3tx3
      End Get
   End Property
   Public Shared ReadOnly Property TestIMD3() As Boolean
      Get
         Return constTestIMD3
      End Get
   End Property

   ' ****************************
   ' * COORDINATION PARAMATERS *
   ' ****************************

   ' Default third order intermodulation bypass windows.
   Public Shared ReadOnly Property BypassWindow() As Long
      Get
         Return const3rdBypassWindow
      End Get
   End Property
   Public Shared ReadOnly Property Enable3rdBypassWindow() As Boolean
      Get
         Return constEnable3rdBypassWindow
      End Get
   End Property
   Public Shared ReadOnly Property ThreeTxBypassWindow() As Long
      Get
         Return const3TX3rdBypassWindow
      End Get
   End Property
   Public Shared ReadOnly Property Enable3Tx3rdBypassWindow() As Boolean
      Get
         Return constEnable3TX3rdBypassWindow
      End Get
   End Property

   '*************************
   '* INTERFERENCE SETTINGS *
   '*************************
   ' Values defined above ...
   Public Shared ReadOnly Property VHFBANDWIDTH() As Double
      Get
         Return constVHFBANDWIDTH
      End Get
   End Property
   Public Shared ReadOnly Property VHFIMD7() As Double
      Get
         Return constVHFIMD7
      End Get
   End Property
   Public Shared ReadOnly Property VHFIMD5() As Double
      Get
         Return constVHFIMD5
      End Get
   End Property
   Public Shared ReadOnly Property VHFIMD3tx3() As Double
      Get
         Return constVHFIMD3tx3
      End Get
   End Property
   Public Shared ReadOnly Property VHFIMD3() As Double
      Get
         Return constVHFIMD3
      End Get
   End Property

   Public Shared ReadOnly Property UHFBANDWIDTH() As Double
      Get
         Return constUHFBANDWIDTH
      End Get
   End Property
   Public Shared ReadOnly Property UHFIMD7() As Double
      Get
         Return constUHFIMD7
      End Get
   End Property
   Public Shared ReadOnly Property UHFIMD5() As Double
      Get
         Return constUHFIMD5
      End Get
   End Property
   Public Shared ReadOnly Property UHFIMD3tx3() As Double
      Get
         Return constUHFIMD3tx3
      End Get
   End Property
   Public Shared ReadOnly Property UHFIMD3() As Double
      Get
         Return constUHFIMD3
      End Get
   End Property

   ''' <summary>
   ''' Provides the name of the Inter-Modulation Setttings in the registry
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared ReadOnly Property IMDSettings() As String
      Get
         Return constIMDSettings
      End Get
   End Property

   Public Shared ReadOnly Property TVDataExtension() As String
      Get
         Return constTVDataExtension
      End Get
   End Property

#End Region

   ''' <summary>
   ''' Makes settings globally consistent. Used to concatenate settings from batch installer
   ''' </summary>
   ''' <param name="CopyDestination"></param>
   ''' <remarks>Should really be moved to a merge function elsewhere</remarks>
   Friend Sub MergeWith(CopyDestination As clsParameters)
      ' Values flow from this instance into CopyDestination. Only the interference widths, test
      ' flags, separations and window settings listed below are copied. Colors, graph ranges and
      ' broadcast types are left untouched.
      With CopyDestination
         ' ********************************
         ' * INTERMODULATION INTERFERENCE *
         ' ********************************
         .sglUHFIMD3 = sglUHFIMD3
         .sglUHFIMD3tx3 = sglUHFIMD3tx3
         .sglUHFIMD5 = sglUHFIMD5
         .sglUHFIMD7 = sglUHFIMD7
         .sglUHFBANDWIDTH = sglUHFBANDWIDTH
         .sglVHFIMD3 = sglVHFIMD3
         .sglvHFIMD3tx3 = sglvHFIMD3tx3
         .sglVHFIMD5 = sglVHFIMD5
         .sglVHFIMD7 = sglVHFIMD7
         .sglVHFBANDWIDTH = sglVHFBANDWIDTH

         .gblnTestColor = gblnTestColor
         .gblnTestIMD3 = gblnTestIMD3
         .gblnTestIMD3tx3 = gblnTestIMD3tx3
         .gblnTestIMD5 = gblnTestIMD5
         .gblnTestIMD7 = gblnTestIMD7

         .glngPictureLowSep = glngPictureLowSep
         .glngPictureHighSep = glngPictureHighSep
         .glngColorSep = glngColorSep
         .glngIMDWindow = glngIMDWindow
         .gblnEnableIMDWindow = gblnEnableIMDWindow
         .glng3TXIMDWindow = glng3TXIMDWindow
         .gblnEnable3TXIMDWindow = gblnEnable3TXIMDWindow
      End With
   End Sub

#Region " - Read / Write Parameters to/from registry - "

   ''' <summary>
   ''' Reads settings from registry
   ''' </summary>
   ''' <remarks></remarks>
   Friend Sub Read_User_Parameters_From_Registry()
      ' Application.ProductName is the application key for every GetSetting and SaveSetting call.
      ' Renaming the product starts from an empty set of settings.
      Dim strProduct As String = Application.ProductName
      Dim strSection As String

      ' Default to intAnalog_Broadcast_Type.NTSC
      strSection = constBroadcastTypeSettings
      ' The write-only integer setters map the stored number onto the enum and then run the type
      ' setters, which clear loaded TV data only on a real change. The default is the enum
      ' converted to its integer text, "0" for NTSC and for ATSC, which CInt turns back into the
      ' code.
      basMain.Setting.SetAnalogBroadcastType = CInt(GetSetting(strProduct, strSection, "AnalogBroadcastType", CType(defaultAnalogBroadcastType, String)))
      basMain.Setting.SetDigitalBroadcastType = CInt(GetSetting(strProduct, strSection, "DigitalBroadcastType", CType(defaultDigitalBroadcastType, String)))

      ' Intermodulation intereference Parameters
      strSection = constIMDSettings

      ' FreqStep and the window widths go through GetSingleFromRegistry, so text written with a
      ' decimal point still reads on cultures that use a comma.
      sglFreqStep = GetSingleFromRegistry(strProduct, strSection, "FreqStep", CType(constFREQSTEP, Single))

      sglUHFIMD3 = GetSingleFromRegistry(strProduct, strSection, "UHFIMD3", CType(constUHFIMD3, Single))
      sglUHFIMD3tx3 = GetSingleFromRegistry(strProduct, strSection, "UHFIMD3tx3", CType(constUHFIMD3tx3, Single))
      sglUHFIMD5 = GetSingleFromRegistry(strProduct, strSection, "UHFIMD5", CType(constUHFIMD5, Single))
      sglUHFIMD7 = GetSingleFromRegistry(strProduct, strSection, "UHFIMD7", CType(constUHFIMD7, Single))
      sglUHFBANDWIDTH = GetSingleFromRegistry(strProduct, strSection, "UHFBandwidth", CType(constUHFBANDWIDTH, Single))

      sglVHFIMD3 = GetSingleFromRegistry(strProduct, strSection, "VHFIMD3", CType(constVHFIMD3, Single))
      sglvHFIMD3tx3 = GetSingleFromRegistry(strProduct, strSection, "VHFIMD3tx3", CType(constVHFIMD3tx3, Single))
      sglVHFIMD5 = GetSingleFromRegistry(strProduct, strSection, "VHFIMD5", CType(constVHFIMD5, Single))
      sglVHFIMD7 = GetSingleFromRegistry(strProduct, strSection, "VHFIMD7", CType(constVHFIMD7, Single))
      sglVHFBANDWIDTH = GetSingleFromRegistry(strProduct, strSection, "VHFBandwidth", CType(constVHFBANDWIDTH, Single))

      ' Separations, windows and flags are parsed with plain CLng and CBool. A stored value that
      ' does not parse throws here instead of falling back to the default.
      glngPictureLowSep = CLng(GetSetting(strProduct, strSection, "PictureLowSep", CType(constPICTURELOWSep, String)))
      glngPictureHighSep = CLng(GetSetting(strProduct, strSection, "PictureHighSep", CType(constPICTUREHIGHSep, String)))
      glngColorSep = CLng(GetSetting(strProduct, strSection, "ColorSep", CType(constCOLORSep, String)))

      glngIMDWindow = CLng(GetSetting(strProduct, strSection, "IMD3BypassWindow", CType(const3rdBypassWindow, String)))
      gblnEnableIMDWindow = CBool(GetSetting(strProduct, strSection, "EnableIMD3BypassWindow", CType(constEnable3rdBypassWindow, String)))
      glng3TXIMDWindow = CLng(GetSetting(strProduct, strSection, "IMD3TXBypassWindow", CType(const3TX3rdBypassWindow, String)))
      gblnEnable3TXIMDWindow = CBool(GetSetting(strProduct, strSection, "EnableIMD3TXBypassWindow", CType(constEnable3TX3rdBypassWindow, String)))

      gblnTestColor = CBool(GetSetting(strProduct, strSection, "EnableTestColorCarrier", CType(constTestColor, String)))

      gblnTestIMD3 = CBool(GetSetting(strProduct, strSection, "EnableTestIMD3", CType(constTestIMD3, String)))
      gblnTestIMD3tx3 = CBool(GetSetting(strProduct, strSection, "EnableTestIMD3tx3", CType(constTestIMD3tx3, String)))
      gblnTestIMD5 = CBool(GetSetting(strProduct, strSection, "EnableTestIMD5", CType(constTestIMD5, String)))
      gblnTestIMD7 = CBool(GetSetting(strProduct, strSection, "EnableTestIMD7", CType(constTestIMD7, String)))

      strSection = constStartupSettings
      mvarLatNS = GetSetting(strProduct, strSection, "LatNS", defaultLatNS)
      mvarLongEW = GetSetting(strProduct, strSection, "LongEW", defaultLongEW)

   End Sub

   ''' <summary>
   ''' Reads a Single stored either in the current culture or in invariant form. CSng parses with
   ''' the current culture and throws InvalidCastException when that fails. The text is then retried
   ''' with InvariantCulture, the form Save_Value_To_Registry writes, and only if that also fails
   ''' does the default come back. A missing key yields the default's own text, which parses in the
   ''' current culture.
   ''' </summary>
   Private Function GetSingleFromRegistry(strProduct As String, strSection As String, strKey As String, DefaultValue As Single) As Single
      Try
         ' to avoid issues with "ToSingle", keep numbers simple! e.g. no grouping characters
         If GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)).Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator) Then
            Throw New InvalidCastException()
         End If

         GetSingleFromRegistry = CSng(GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)))

      Catch IC As InvalidCastException
         ' if the current culture fails to convert to a number,
         Try
            ' try the invariant culture, as this is the most likely base format for the string
            GetSingleFromRegistry = Convert.ToSingle(GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)), System.Globalization.CultureInfo.InvariantCulture)

         Catch FE As FormatException
            ' if that also fails, then just use the DefaultValue...
            GetSingleFromRegistry = DefaultValue

         End Try
      End Try

   End Function

   ''' <summary>
   ''' Same fallback order as GetSingleFromRegistry: current culture first, then InvariantCulture,
   ''' then the default.
   ''' </summary>
   Private Function GetDoubleFromRegistry(strProduct As String, strSection As String, strKey As String, DefaultValue As Double) As Double
      Try
         ' to avoid issues with "ToSingle", keep numbers simple! e.g. no grouping characters
         If GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)).Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator) Then
            GetDoubleFromRegistry = DefaultValue
         End If

         GetDoubleFromRegistry = CSng(GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)))

      Catch IC As InvalidCastException
         ' if the current culture fails to convert to a number,
         Try
            ' try the invariant culture, as this is the most likely base format for the string
            GetDoubleFromRegistry = Convert.ToSingle(GetSetting(strProduct, strSection, strKey, CType(DefaultValue, String)), System.Globalization.CultureInfo.InvariantCulture)

         Catch FE As FormatException
            ' if that also fails, then just use the DefaultValue...
            GetDoubleFromRegistry = DefaultValue

         End Try
      End Try

   End Function

   Friend Sub Read_Settings_From_Registry()
      ' ****************************************************
      ' * READ REGISTRY SETTINGS TO LOAD USER PREFERENCES: *
      ' ****************************************************
      Dim intMRU As Integer
      Dim strMRU As String

      Dim strProduct As String = Application.ProductName

      Dim strSection As String = constStartupSettings

      ' The current splitter positions are the defaults, so a missing key leaves the designer
      ' layout as it is. The key names here are literals, while Write_Settings_to_Registry uses
      ' each control's Name. Renaming a splitter control therefore loses its saved position.
      frmMain.splMainSplitter.SplitPosition = CInt(GetSetting(strProduct, strSection, "splMainSplitter", CStr(frmMain.splMainSplitter.SplitPosition)))
      frmMain.splGraphTopSplitter.SplitPosition = CInt(GetSetting(strProduct, strSection, "splGraphTopSplitter", CStr(frmMain.splGraphTopSplitter.SplitPosition)))
      frmMain.splGraphSplitter.SplitPosition = CInt(GetSetting(strProduct, strSection, "splGraphSplitter", CStr(frmMain.splGraphSplitter.SplitPosition)))

      ' PrintFormat defaults to 0 when it was never saved.
      intPrintFormat = CInt(GetSetting(strProduct, strSection, "PrintFormat", "0"))

      ' Coordination Parameter settings
      Read_User_Parameters_From_Registry()
      ' *************************
      ' * READ GRAPH SETTINGS  *
      ' *************************
      strSection = constGraphSettings

      ' Colors are stored as the signed 32-bit ARGB value in text. For example, Blue is FF0000FF
      ' and is stored as -16776961. A missing key falls back to the default color's own ARGB
      ' value. Non-numeric text throws FormatException.
      cFreq_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Freq_Color", defaultFreq_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cDTV_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "DTV_Color", defaultDTV_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cNTSC_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "NTSC_Color", defaultNTSC_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cTV_Ch_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "TV_Ch_Color", defaultTV_Ch_Color.ToArgb.ToString()), System.Globalization.CultureInfo.InvariantCulture))
      cActive_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Active_Color", defaultActiveColor.ToArgb.ToString()), System.Globalization.CultureInfo.InvariantCulture))
      cGraph_Background_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Background_Color", defaultGraph_Background_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cIMD3_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "IMD3_Color", defaultIMD3_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cIMD3tx3_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "IMD3tx3_Color", defaultIMD3tx3_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cIMD5_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "IMD5_Color", defaultIMD5_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cCandidate_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Candidate_Color", defaultCandidate_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))

      cGraph_Zoom_Cursor_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Graph_Zoom_Cursor_Color", defaultGraph_Zoom_Cursor_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))
      cGraph_Range_Cursor_Color = Color.FromArgb(Convert.ToInt32(GetSetting(strProduct, strSection, "Graph_Range_Cursor_Color", defaultGraph_Range_Cursor_Color.ToArgb.ToString), System.Globalization.CultureInfo.InvariantCulture))

      ' *** Read Unique Intermodulation Graph Parameters ***
      gblnGraphWarningLines = CBool(GetSetting(strProduct, strSection, "IMDGraphWarnings", constGraphWarningLines.ToString))
      gblnGraphTVChLines = CBool(GetSetting(strProduct, strSection, "IMDChannelLines", constGraphTVChLines.ToString))
      gblnGraphIMD3 = CBool(GetSetting(strProduct, strSection, "IMDGraphIMD3", constGraphIMD3.ToString))
      gblnGraphIMD3tx3 = CBool(GetSetting(strProduct, strSection, "IMDGraphIMD3tx3", constGraphIMD3tx3.ToString))
      gblnGraphIMD5 = CBool(GetSetting(strProduct, strSection, "IMDGraphIMD5", constGraphIMD5.ToString))
      gblnGraphDTV = CBool(GetSetting(strProduct, strSection, "IMDGraphDTV", constGraphDTV.ToString))
      gblnGraphNTSC = CBool(GetSetting(strProduct, strSection, "IMDGraphNTSC", constGraphNTSC.ToString))
      gblnGraphCandidate = CBool(GetSetting(strProduct, strSection, "IMDGraphCandidate", constGraphCandidate.ToString))

      ' The master IMD graph switch has no constant. Its default is the literal True here and in
      ' Write_Settings_to_Registry, so both must change together.
      gblnGraphIMD = CBool(GetSetting(strProduct, strSection, "IMDGraph", CStr(True)))

      ' These four values are the startup graph window, which is separate from the coordination
      ' range. They are set through the graph properties.
      UHFGraphStart = GetSingleFromRegistry(strProduct, strSection, "sngUHFLow", CType(defaultUHFLow, Single))
      UHFGraphEnd = GetSingleFromRegistry(strProduct, strSection, "sngUHFHigh", CType(defaultUHFHigh, Single))
      VHFGraphStart = GetSingleFromRegistry(strProduct, strSection, "sngVHFLow", CType(defaultVHFLow, Single))
      VHFGraphEnd = GetSingleFromRegistry(strProduct, strSection, "sngVHFHigh", CType(defaultVHFHigh, Single))

      ' Get back most recently used files
      ' Get most recent MRU files from registry
      For intMRU = MRU.arrayMRU.GetUpperBound(0) To 0 Step -1
         ' Keys are the MRU indexes as text ("0", "1", ...). They are read from the highest index
         ' down, so index 0 is added last. Empty or missing keys are skipped, so fewer saved files
         ' than slots is fine.
         strMRU = GetSetting(strProduct, "MRUFiles", Trim(intMRU), "")
         If strMRU <> "" Then
            MRU.MRU_AddItem(strMRU)
         End If
      Next intMRU

      strSection = "Settings"
      ' The default model definitions folder sits under the same common application data base as
      ' CommonAppDataPath.
      Dim strModelDefsPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" &
         My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\Model Definitions\"
      pathModelInfo = GetSetting(strProduct, strSection, "pathModelInfo", strModelDefsPath)

      ' Web Site from which to download..
      strSection = "Data_Download"
      ' An empty stored URL is tolerated because FCC_Data_URL substitutes the built-in address
      ' when read.
      mvarTVData_Download_URL = GetSetting(strProduct, strSection, "FCC_Download_URL", constTVDataDownloadURL)
      mvarTVDataIndexFileName = GetSetting(strProduct, strSection, "TVDataIndex_FileName", "tv_data_files.xml")

   End Sub

   ''' <summary>
   ''' Counterpart of Read_User_Parameters_From_Registry. Key names and defaults must match the read
   ''' side, because a key is deleted whenever its value equals the default passed here.
   ''' </summary>
   Friend Sub Write_User_Parameters_To_Registry()
      Dim strSection As String

      strSection = constBroadcastTypeSettings
      ' Stored as the enum's integer, which the read side maps back through
      ' SetAnalogBroadcastType.
      Save_Value_To_Registry(strSection, "AnalogBroadcastType", CInt(basMain.Setting.AnalogBroadcastType), CInt(defaultAnalogBroadcastType))
      Save_Value_To_Registry(strSection, "DigitalBroadcastType", CInt(basMain.Setting.DigitalBroadcastType), CInt(defaultDigitalBroadcastType))

      strSection = constIMDSettings
      ' The defaults are the Double constants narrowed to Single, the same narrowing the read side
      ' applies. An untouched value therefore compares equal and its key is removed.
      Save_Value_To_Registry(strSection, "UHFIMD3", sglUHFIMD3, CType(constUHFIMD3, Single))
      Save_Value_To_Registry(strSection, "UHFIMD3tx3", sglUHFIMD3tx3, CType(constUHFIMD3tx3, Single))
      Save_Value_To_Registry(strSection, "UHFIMD5", sglUHFIMD5, CType(constUHFIMD5, Single))
      Save_Value_To_Registry(strSection, "UHFIMD7", sglUHFIMD7, CType(constUHFIMD7, Single))
      Save_Value_To_Registry(strSection, "UHFBandwidth", sglUHFBANDWIDTH, CType(constUHFBANDWIDTH, Single))

      Save_Value_To_Registry(strSection, "VHFIMD3", sglVHFIMD3, CType(constVHFIMD3, Single))
      Save_Value_To_Registry(strSection, "VHFIMD3tx3", sglvHFIMD3tx3, CType(constVHFIMD3tx3, Single))
      Save_Value_To_Registry(strSection, "VHFIMD5", sglVHFIMD5, CType(constVHFIMD5, Single))
      Save_Value_To_Registry(strSection, "VHFIMD7", sglVHFIMD7, CType(constVHFIMD7, Single))
      Save_Value_To_Registry(strSection, "VHFBandwidth", sglVHFBANDWIDTH, CType(constVHFBANDWIDTH, Single))


      Save_Value_To_Registry(strSection, "PictureLowSep", glngPictureLowSep, constPICTURELOWSep)
      Save_Value_To_Registry(strSection, "PictureHighSep", glngPictureHighSep, constPICTUREHIGHSep)
      Save_Value_To_Registry(strSection, "ColorSep", glngColorSep, constCOLORSep)

      Save_Value_To_Registry(strSection, "IMD3BypassWindow", glngIMDWindow, const3rdBypassWindow)
      Save_Value_To_Registry(strSection, "IMD3TXBypassWindow", glng3TXIMDWindow, const3TX3rdBypassWindow)
      Save_Value_To_Registry(strSection, "EnableIMD3BypassWindow", gblnEnableIMDWindow, constEnable3rdBypassWindow)
      Save_Value_To_Registry(strSection, "EnableIMD3TXBypassWindow", gblnEnable3TXIMDWindow, constEnable3TX3rdBypassWindow)

      Save_Value_To_Registry(strSection, "EnableTestColorCarrier", gblnTestColor, constTestColor)

      Save_Value_To_Registry(strSection, "EnableTestIMD3", gblnTestIMD3, constTestIMD3)
      Save_Value_To_Registry(strSection, "EnableTestIMD3tx3", gblnTestIMD3tx3, constTestIMD3tx3)
      Save_Value_To_Registry(strSection, "EnableTestIMD5", gblnTestIMD5, constTestIMD5)
      Save_Value_To_Registry(strSection, "EnableTestIMD7", gblnTestIMD7, constTestIMD7)

      strSection = constStartupSettings
      Save_Value_To_Registry(strSection, "LatNS", mvarLatNS, defaultLatNS)
      Save_Value_To_Registry(strSection, "LongEW", mvarLongEW, defaultLongEW)

   End Sub

   Friend Sub Write_Settings_to_Registry()
      Dim intMRU As Integer
      Dim strProduct As String = Application.ProductName

      Dim strSection As String

      ' *************************************************
      ' * SAVE STARTUP SETTINGS TO THE REGISTRY:
      ' *************************************************
      ' Save Form locations
      strSection = constStartupSettings

      ' These key names come from the controls' Name and must stay equal to the literals read in
      ' Read_Settings_From_Registry.
      SaveSetting(strProduct, strSection, frmMain.splMainSplitter.Name, CStr(frmMain.splMainSplitter.SplitPosition))
      SaveSetting(strProduct, strSection, frmMain.splGraphTopSplitter.Name, CStr(frmMain.splGraphTopSplitter.SplitPosition))
      SaveSetting(strProduct, strSection, frmMain.splGraphSplitter.Name, CStr(frmMain.splGraphSplitter.SplitPosition))

      ' Window size and position are saved on every call, not only when they differ from a
      ' default.
      SaveSetting(strProduct, strSection, "Height", CStr(frmMain.Height))
      SaveSetting(strProduct, strSection, "Width", CStr(frmMain.Width))
      SaveSetting(strProduct, strSection, "Left", CStr(frmMain.Left))
      SaveSetting(strProduct, strSection, "Top", CStr(frmMain.Top))

      SaveSetting(strProduct, strSection, "PrintFormat", CStr(intPrintFormat))

      ' Go through each item and write output to registry.
      ' Apply unique number to these strings so that they show up in
      ' correct order.
      For intMRU = 0 To MRU.arrayMRU.GetUpperBound(0)
         ' Empty slots are not written. The key is the slot index, matching the lookup by number
         ' in Read_Settings_From_Registry.
         If MRU.arrayMRU(intMRU) <> "" Then
            SaveSetting(strProduct, "MRUFiles", Trim(CType(intMRU, String)), MRU.arrayMRU(intMRU))
         End If
      Next intMRU

      ' *************************************************
      ' * SAVE GRAPH SETTINGS TO THE REGISTRY:
      ' *************************************************
      ' *** Save Graph Colors ***
      strSection = constGraphSettings

      Save_Value_To_Registry(strSection, "Freq_Color", cFreq_Color, defaultFreq_Color)
      Save_Value_To_Registry(strSection, "DTV_Color", cDTV_Color, defaultDTV_Color)
      Save_Value_To_Registry(strSection, "NTSC_Color", cNTSC_Color, defaultNTSC_Color)
      Save_Value_To_Registry(strSection, "TV_Ch_Color", cTV_Ch_Color, defaultTV_Ch_Color)
      Save_Value_To_Registry(strSection, "Active_Color", cActive_Color, defaultActiveColor)
      Save_Value_To_Registry(strSection, "Background_Color", cGraph_Background_Color, defaultGraph_Background_Color)
      Save_Value_To_Registry(strSection, "IMD3_Color", cIMD3_Color, defaultIMD3_Color)
      Save_Value_To_Registry(strSection, "IMD3tx3_Color", cIMD3tx3_Color, defaultIMD3tx3_Color)
      Save_Value_To_Registry(strSection, "IMD5_Color", cIMD5_Color, defaultIMD5_Color)
      Save_Value_To_Registry(strSection, "Candidate_Color", cCandidate_Color, defaultCandidate_Color)

      Save_Value_To_Registry(strSection, "Graph_Zoom_Cursor_Color", cGraph_Zoom_Cursor_Color, defaultGraph_Zoom_Cursor_Color)
      Save_Value_To_Registry(strSection, "Graph_Range_Cursor_Color", cGraph_Range_Cursor_Color, defaultGraph_Range_Cursor_Color)

      ' this is the startup graph limits
      Save_Value_To_Registry(strSection, "sngUHFLow", basMain.Setting.UHFGraphStart, Default_UHFLow)
      Save_Value_To_Registry(strSection, "sngUHFHigh", basMain.Setting.UHFGraphEnd, CType(defaultUHFHigh, Single))
      Save_Value_To_Registry(strSection, "sngVHFLow", basMain.Setting.VHFGraphStart, CType(defaultVHFLow, Single))
      Save_Value_To_Registry(strSection, "sngVHFHigh", basMain.Setting.VHFGraphEnd, CType(defaultVHFHigh, Single))

      ' The default True must match the literal used when reading "IMDGraph".
      Save_Value_To_Registry(strSection, "IMDGraph", gblnGraphIMD, True)
      Save_Value_To_Registry(strSection, "IMDGraphWarnings", gblnGraphWarningLines, constGraphWarningLines)
      Save_Value_To_Registry(strSection, "IMDChannelLines", gblnGraphTVChLines, constGraphTVChLines)
      Save_Value_To_Registry(strSection, "IMDGraphIMD3", gblnGraphIMD3, constGraphIMD3)
      Save_Value_To_Registry(strSection, "IMDGraphIMD3tx3", gblnGraphIMD3tx3, constGraphIMD3tx3)
      Save_Value_To_Registry(strSection, "IMDGraphIMD5", gblnGraphIMD5, constGraphIMD5)
      Save_Value_To_Registry(strSection, "IMDGraphDTV", gblnGraphDTV, constGraphDTV)
      Save_Value_To_Registry(strSection, "IMDGraphNTSC", gblnGraphNTSC, constGraphNTSC)
      Save_Value_To_Registry(strSection, "IMDGraphCandidate", gblnGraphCandidate, constGraphCandidate)

      ' *************************************************
      ' * SAVE FREQUENCY SETTINGS TO THE REGISTRY:    *
      ' *************************************************
      ' Save Web Site used to download from
      strSection = "Data_Download"
      Save_Value_To_Registry(strSection, "FCC_Download_URL", mvarTVData_Download_URL, constTVDataDownloadURL)

   End Sub

#End Region

#Region " - Helper functions for settings - "

   ''' <summary>
   ''' Allows you to extend the coordination range
   ''' </summary>
   ''' <param name="NewValue"></param>
   ''' <remarks></remarks>
   Friend Sub ExtendCoordinationRange(NewValue As Single)

      ' Is the UHF range = the graphing coordination range?
      Dim blnUHFRange As Boolean = True
      ' The equality tests run before any range changes. The graph window follows the widened
      ' range afterwards only if it showed exactly the coordination range. A graph zoomed or
      ' panned elsewhere is left alone. The Range getters substitute the defaults for a stored 0,
      ' so an unset range compares as the default band.
      If Me.UHFGraphStart <> Me.RangeUHFStart Then blnUHFRange = False
      If Me.UHFGraphEnd <> Me.RangeUHFEnd Then blnUHFRange = False

      ' Is the VHF range = the graphing coordination range?
      Dim blnVHFRange As Boolean = True
      If Me.VHFGraphStart <> Me.RangeVHFStart Then blnVHFRange = False
      If Me.VHFGraphEnd <> Me.RangeVHFEnd Then blnVHFRange = False

      ' If the value is UHF and the UHF Range and Graph = then extend the Coordination Range
      ' This will properly extend the graphing coordination range.
      If NewValue > 300 Then
         If NewValue < Me.RangeUHFStart Then Me.RangeUHFStart = NewValue - 5
         If NewValue > Me.RangeUHFEnd Then Me.RangeUHFEnd = NewValue + 5
         ' Keeps a widened UHF range from crossing below the 300 split. The VHF branch caps its
         ' end at 300 for the same reason.
         If Me.RangeUHFStart < 300 Then Me.RangeUHFStart = 300
      Else
         If NewValue < Me.RangeVHFStart Then Me.RangeVHFStart = NewValue - 5
         If NewValue > Me.RangeVHFEnd Then Me.RangeVHFEnd = NewValue + 5
         If Me.RangeVHFEnd > 300 Then Me.RangeVHFEnd = 300
      End If

      ' Runs after the range update, so a graph that matched the range takes the widened limits in
      ' one step.
      If blnUHFRange Then
         Me.UHFGraphStart = Me.RangeUHFStart
         Me.UHFGraphEnd = Me.RangeUHFEnd
      End If
      If blnVHFRange Then
         Me.VHFGraphStart = Me.RangeVHFStart
         Me.VHFGraphEnd = Me.RangeVHFEnd
      End If

   End Sub

   ''' <summary>
   ''' Color overload. It removes the key when the color equals its default and otherwise writes the
   ''' ARGB integer that Read_Settings_From_Registry parses.
   ''' </summary>
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As System.Drawing.Color, DefaultValue As System.Drawing.Color)
      Dim OldValue As Color = Color.FromArgb(Convert.ToInt32(GetSetting(Application.ProductName, strSection, strKey, CType(DefaultValue.ToArgb, String)), System.Globalization.CultureInfo.InvariantCulture))

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value.ToArgb = DefaultValue.ToArgb Then
         Try
            ' DeleteSetting raises ArgumentException when the key or section does not exist, which
            ' is the normal case for a setting that was never changed.
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value.Name <> OldValue.Name Then
         SaveSetting(Application.ProductName, strSection, strKey, CStr(Value.ToArgb))

      End If
   End Sub

   ''' <summary>
   ''' The registry keeps only non-default values. A value equal to its default deletes the key, so
   ''' a later change of the default reaches users who never changed that setting. Otherwise the
   ''' value is written only when it differs from what is stored now, which is the default when the
   ''' key is absent. The text is written in invariant culture: 0.099 is stored as "0.099" on every
   ''' locale, and GetSingleFromRegistry falls back to the invariant parse to read it.
   ''' </summary>
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As Single, DefaultValue As Single)
      Dim OldValue As Single = GetSingleFromRegistry(Application.ProductName, strSection, strKey, DefaultValue)

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value = DefaultValue Then
         Try
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value <> OldValue Then
         SaveSetting(Application.ProductName, strSection, strKey, Value.ToString(System.Globalization.CultureInfo.InvariantCulture))

      End If
   End Sub

   ''' <summary>
   ''' Booleans are stored as "True" or "False", which CBool reads back.
   ''' </summary>
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As Boolean, DefaultValue As Boolean)
      Dim OldValue As Boolean = CBool(GetSetting(Application.ProductName, strSection, strKey, CType(DefaultValue.ToString(System.Globalization.CultureInfo.InvariantCulture), String)))

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value = DefaultValue Then
         Try
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value <> OldValue Then
         SaveSetting(Application.ProductName, strSection, strKey, CType(Value.ToString(System.Globalization.CultureInfo.InvariantCulture), String))

      End If
   End Sub

   ' This procedure is intended to set string values to save to the registry
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As String, DefaultValue As String)
      ' String overload, used for the hemispheres and the download address. Comparison is exact
      ' text, so case differences count as a change.
      Dim OldValue As String = GetSetting(Application.ProductName, strSection, strKey, DefaultValue)

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value = DefaultValue Then
         Try
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value <> OldValue Then
         SaveSetting(Application.ProductName, strSection, strKey, Value)

      End If
   End Sub

   ' This procedure is intended to set integer values to save to the registry
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As Integer, DefaultValue As Integer)
      ' Integer overload, used for the broadcast type codes.
      Dim OldValue As Long = CInt(GetSetting(Application.ProductName, strSection, strKey, CType(DefaultValue.ToString(System.Globalization.CultureInfo.InvariantCulture), String)))

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value = DefaultValue Then
         Try
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value <> OldValue Then
         SaveSetting(Application.ProductName, strSection, strKey, CType(Value.ToString(System.Globalization.CultureInfo.InvariantCulture), String))

      End If
   End Sub

   ' This procedure is intended to set long integer values to save to the registry
   Private Sub Save_Value_To_Registry(strSection As String, strKey As String, Value As Long, DefaultValue As Long)
      ' Long overload, used for the separations and bypass windows.
      Dim OldValue As Long = CLng(GetSetting(Application.ProductName, strSection, strKey, CType(DefaultValue.ToString(System.Globalization.CultureInfo.InvariantCulture), String)))

      ' We will never save a value to the registry which is equal to it's default value
      ' If a key exists and we set it the default value, delete it from the registry
      If Value = DefaultValue Then
         Try
            DeleteSetting(Application.ProductName, strSection, strKey)

         Catch ex As ArgumentException
            'Okay, do nothing with this error.
            'This error occurs when trying to delete a key which doesn't exist.

         End Try

      ElseIf Value <> OldValue Then
         SaveSetting(Application.ProductName, strSection, strKey, CType(Value.ToString(System.Globalization.CultureInfo.InvariantCulture), String))

      End If
   End Sub

#End Region

#Region " Types "

#Region " Broadcast Types "

   ''' <summary>
   ''' The numeric values are what the registry holds and what SetAnalogBroadcastType maps.
   ''' Renumbering would reinterpret settings already saved by users.
   ''' </summary>
   Friend Enum Analog_Broadcast_Type
      NTSC = 0
      PAL_BG = 1
      PAL_NM = 2
      PAL_I = 3
      PAL_DK = 4
      PAL_Aus = 5
   End Enum

   ''' <summary>
   ''' The numeric values are what the registry holds and what SetDigitalBroadcastType maps.
   ''' Renumbering would reinterpret saved settings.
   ''' </summary>
   Friend Enum Digital_Broadcast_Type
      ATSC = 0
      DVB_T_6 = 1
      DVB_T_7 = 2
      DVB_T_8 = 3
   End Enum

#End Region

#End Region

End Class 'clsParameters

End Namespace
