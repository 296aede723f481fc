Imports System.Globalization
Imports System.Xml

Namespace DRALAVIA
''' <summary>
''' Holds one update-check reply, read once from an XML node in the constructor and exposed through
''' read-only properties.
''' </summary>
Public Class clsUpdateCheckOutput
    Private m_iResultCode As Integer
    Private m_iProductID As Integer
    Private m_strStatus As String
    Private m_iReplacedBy As Integer
    Private m_strLicenseUpdate As String
    Private m_strVersionString As String
    Private m_iVersionLong As Integer
    Private m_strAction As String
    ''' <summary>
    ''' Kept as raw text and turned into a Uri only when URLInfo is read.
    ''' </summary>
    Private m_strURLInfo As String
    Private m_strURLFile As String
    Private m_strLatestFreeVersion As String
    ''' <summary>
    ''' Kept as raw text and turned into a Date only when ReleaseDate is read.
    ''' </summary>
    Private m_strReleaseDate As String
    Private m_strShortMessage As String

    ''' <summary>
    ''' Reads thirteen child elements by name, each directly under m_pXML, so every one must be
    ''' present, since InnerText is read straight off the selected node.
    ''' </summary>
    Public Sub New(m_pXML As XmlNode)

        ' Integer fields go through Convert.ToInt32 with invariant culture, so text such as "42"
        ' becomes 42 and non-numeric text throws FormatException.
        Dim pReturnObject As Object = m_pXML.SelectSingleNode("ResultCode").InnerText
        If pReturnObject IsNot Nothing Then m_iResultCode =
            Convert.ToInt32(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("ProductID").InnerText
        If pReturnObject IsNot Nothing Then m_iProductID =
            Convert.ToInt32(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        ' String fields are stored as read, so an empty element gives an empty string.
        pReturnObject = m_pXML.SelectSingleNode("Status").InnerText
        If pReturnObject IsNot Nothing Then m_strStatus = Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("ReplacedBy").InnerText
        If pReturnObject IsNot Nothing Then m_iReplacedBy =
            Convert.ToInt32(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("LicenseUpdate").InnerText
        If pReturnObject IsNot Nothing Then m_strLicenseUpdate =
            Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("VersionString").InnerText
        If pReturnObject IsNot Nothing Then m_strVersionString =
            Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("VersionLong").InnerText
        If pReturnObject IsNot Nothing Then m_iVersionLong =
            Convert.ToInt32(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        ' The ActionToTake element fills m_strAction, which the ActionToTake property returns.
        pReturnObject = m_pXML.SelectSingleNode("ActionToTake").InnerText
        If pReturnObject IsNot Nothing Then m_strAction =
            Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("URLInfo").InnerText
        If pReturnObject IsNot Nothing Then m_strURLInfo =
            Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("URLFile").InnerText
        If pReturnObject IsNot Nothing Then _
            m_strURLFile = Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("LatestFreeVersion").InnerText
        If pReturnObject IsNot Nothing Then _
            m_strLatestFreeVersion = Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("ReleaseDate").InnerText
        If pReturnObject IsNot Nothing Then _
            m_strReleaseDate = Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

        pReturnObject = m_pXML.SelectSingleNode("ShortMessage").InnerText
        If pReturnObject IsNot Nothing Then _
            m_strShortMessage = Convert.ToString(pReturnObject, CultureInfo.InvariantCulture)
        pReturnObject = Nothing

    End Sub

    Public ReadOnly Property ResultCode() As Integer
        Get
            Return m_iResultCode
        End Get
    End Property

    Public ReadOnly Property ProductID() As Integer
        Get
            Return m_iProductID
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return m_strStatus
        End Get
    End Property

    Public ReadOnly Property ReplacedBy() As Integer
        Get
            Return m_iReplacedBy
        End Get
    End Property

    Public ReadOnly Property LicenseUpdate() As String
        Get
            Return m_strLicenseUpdate
        End Get
    End Property


    Public ReadOnly Property VersionString() As String
        Get
            Return m_strVersionString
        End Get
    End Property

    Public ReadOnly Property VersionLong() As Integer
        Get
            Return m_iVersionLong
        End Get
    End Property

    Public ReadOnly Property ActionToTake() As String
        Get
            Return m_strAction
        End Get
    End Property

    ''' <summary>
    ''' Builds a new Uri from the stored text on every read; the text must be an absolute URI or the
    ''' Uri constructor throws UriFormatException.
    ''' </summary>
    Public ReadOnly Property URLInfo() As Uri
        Get
            Dim uri As New Uri(m_strURLInfo)
            Return uri
        End Get
    End Property

    ''' <summary>
    ''' Works as URLInfo does, for the URLFile text.
    ''' </summary>
    Public ReadOnly Property URLFile() As Uri
        Get
            Dim uri As New Uri(m_strURLFile)
            Return uri
        End Get
    End Property

    Public ReadOnly Property LatestFreeVersion() As String
        Get
            Return m_strLatestFreeVersion
        End Get
    End Property

    ''' <summary>
    ''' Keeps only the date part of text in the form yyyy-MM-ddThh:mm:ss: the text before the first
    ''' "T" is split on "-" into year, month and day, and the time is dropped, so the result is at
    ''' midnight.
    ''' </summary>
    Public ReadOnly Property ReleaseDate() As Date
        Get
            ' The text must contain a "T", since IndexOf returns -1 otherwise and Substring(0, -1)
            ' throws ArgumentOutOfRangeException.
            Dim iPos As Integer = m_strReleaseDate.IndexOf("T", StringComparison.Ordinal)
            Dim dtTime As Date

            Dim strDate As String = m_strReleaseDate.Substring(0, iPos)
            Dim pDateStr() As String
            ' Each part is converted with CInt, so "08" becomes 8; a number out of range for a
            ' month or day makes the Date constructor throw.
            pDateStr = strDate.Split(CChar("-"))

            ' {"2017","08","31"}
            dtTime = New Date(CInt(pDateStr(0)), CInt(pDateStr(1)), CInt(pDateStr(2)))

            Return dtTime
        End Get
    End Property

    Public ReadOnly Property ShortMessage() As String
        Get
            Return m_strShortMessage
        End Get
    End Property
End Class


End Namespace
