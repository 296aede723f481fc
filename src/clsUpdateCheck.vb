' CheckForUpdates copies its arguments into a clsUpdateCheckInput, which serializes them with LINQ
' to XML into an XmlDocument. That document goes to SOLOXML.XmlLicenseService.UpdateCheck, and the
' reply is wrapped in a clsUpdateCheckOutput. A WebException from the call yields Nothing, so
' callers must test the result before using it; any other exception propagates. All input values
' are set before GetXMLNode is read, because the getter builds from the current property values.
Imports System.Globalization
Imports System.Net
Imports System.Xml
Imports System.Xml.Linq

Namespace DRALAVIA
Public Class clsUpdateCheck

    Public Shared Function CheckForUpdates(ByVal iLicenseID As Int32, ByVal strPassword As String, ByVal iProductID As Integer, _
                                           ByVal strProductName As String, ByVal strLangCode As String, ByVal bVerifyDaysToDL As Boolean, ByVal strVersion As String) As clsUpdateCheckOutput
        Dim pInput As clsUpdateCheckInput
        Dim pUpdateOutput As clsUpdateCheckOutput
        Dim pService As SOLOXML.XmlLicenseService

        pInput = New clsUpdateCheckInput
        pInput.LicenseID = iLicenseID
        pInput.Password = strPassword
        pInput.ProductID = iProductID
        pInput.ProductName = strProductName
        pInput.LanguageCode = strLangCode
        pInput.VerifyDaysToDownload = bVerifyDaysToDL
        pInput.VersionNumber = strVersion

        pService = New SOLOXML.XmlLicenseService
        If pService Is Nothing Then Return Nothing

        ' Only WebException is caught; other exceptions, including any raised while
        ' clsUpdateCheckOutput parses the reply, reach the caller.
        Try
            pUpdateOutput = New clsUpdateCheckOutput(pService.UpdateCheck(pInput.GetXMLNode))
        Catch ex As WebException
            pUpdateOutput = Nothing
        End Try

        Return pUpdateOutput

    End Function

End Class
''' <summary>
''' Request for the update check. The constructor only creates the XmlDocument, so strings left
''' unset stay Nothing and numbers stay 0.
''' </summary>
Public Class clsUpdateCheckInput
    Private m_LicenseID As Int32
    Private m_Password As String
    Private m_ProductID As Int32
    Private m_ProductName As String
    Private m_VerifyDays As Boolean
    Private m_VersionNumber As String
    Private m_LanguageCode As String
    Private m_pXML As XmlDocument

    Public Sub New()
        MyBase.New()

        m_pXML = New XmlDocument()

    End Sub

    Public Property LicenseID() As Integer
        Get
            Return m_LicenseID
        End Get
        Set(ByVal value As Integer)
            m_LicenseID = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property

    Public Property ProductID() As Integer
        Get
            Return m_ProductID
        End Get
        Set(ByVal value As Integer)
            m_ProductID = value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return m_ProductName
        End Get
        Set(ByVal value As String)
            m_ProductName = value
        End Set
    End Property

    Public Property VerifyDaysToDownload() As Boolean
        Get
            Return m_VerifyDays
        End Get
        Set(ByVal value As Boolean)
            m_VerifyDays = value
        End Set
    End Property

    Public Property VersionNumber() As String
        Get
            Return m_VersionNumber
        End Get
        Set(ByVal value As String)
            m_VersionNumber = value
        End Set
    End Property

    Public Property LanguageCode() As String
        Get
            ' An unset (Nothing) or empty code reads as "en", because Visual Basic string
            ' comparison treats Nothing as equal to "".
            If m_LanguageCode = "" Then
                Return "en"
            Else
                Return m_LanguageCode
            End If
        End Get
        Set(ByVal value As String)
            m_LanguageCode = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a LicenseUpdateCheck element with the children LicenseID, Password, ProductID,
    ''' ProductName, LanguageCode, Version and VerifyDaysToDL, in that order and in no namespace. It
    ''' then loads the text into the instance's reused XmlDocument, so earlier returned references
    ''' see the new content.
    ''' </summary>
    Public ReadOnly Property GetXMLNode() As XmlNode
        Get
            Dim ns As XNamespace = ""
            Dim rootName As XName = ns.GetName("LicenseUpdateCheck")
            Dim LicenseIDName As XName = ns.GetName("LicenseID")
            Dim passwordName As XName = ns.GetName("Password")
            Dim productIDName As XName = ns.GetName("ProductID")
            Dim productNameName As XName = ns.GetName("ProductName")
            Dim LanguageCodeName As XName = ns.GetName("LanguageCode")
            Dim versionName As XName = ns.GetName("Version")
            Dim verifyDLName As XName = ns.GetName("VerifyDaysToDL")

            Dim payload As XDocument = New XDocument(New XDeclaration("1.0", Nothing, Nothing), Nothing)
            Dim root As XElement = New XElement(rootName)
            Dim el As XElement

            el = New XElement(LicenseIDName)
            ' Adding a string creates a text node that LINQ to XML escapes on output, so
            ' characters such as & in a value come through LoadXml intact.
            el.Add(LicenseID.ToString(CultureInfo.InvariantCulture))
            root.Add(el)

            el = New XElement(passwordName)
            el.Add(Password)
            root.Add(el)

            el = New XElement(productIDName)
            el.Add(ProductID.ToString(CultureInfo.InvariantCulture))
            root.Add(el)

            el = New XElement(productNameName)
            ' Adding Nothing leaves the element empty, giving <ProductName />.
            el.Add(ProductName)
            root.Add(el)

            el = New XElement(LanguageCodeName)
            el.Add(LanguageCode)
            root.Add(el)

            el = New XElement(versionName)
            el.Add(VersionNumber)
            root.Add(el)

            el = New XElement(verifyDLName)
            ' Boolean.ToString gives "True" or "False".
            el.Add(VerifyDaysToDownload.ToString(CultureInfo.InvariantCulture))
            root.Add(el)

            payload.Add(root)

            ' XDocument.ToString omits the declaration, so the loaded document holds only the root
            ' element.
            m_pXML.LoadXml(payload.ToString)

            Return m_pXML

        End Get
    End Property

End Class

End Namespace
