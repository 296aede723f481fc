#Region "Change history"

'20110415  New file

#End Region

Imports System.Globalization
Imports System.Xml

Namespace DRALAVIA
''' <summary>
''' Runs one license information query: the three arguments become a request document,
''' SOLOXML.XmlLicenseService.InfoCheck receives it, and the returned node is parsed into a
''' clsInfoCheckOutput.
''' </summary>
Public Class clsInfoCheck
    ''' <summary>
    ''' Holds the reply from the most recent GetLicenseInfo call; it stays Nothing until the first
    ''' call and each later call replaces it.
    ''' </summary>
    Private m_pOutput As clsInfoCheckOutput

    Public Sub New()
        m_pOutput = Nothing
    End Sub

    ''' <summary>
    ''' Returns the parsed reply and also keeps it in m_pOutput, so the caller and this instance
    ''' share one object. Exceptions from the service call or from parsing the reply are not caught
    ''' here and reach the caller.
    ''' </summary>
    Public Function GetLicenseInfo(ByVal iLicenseID As Integer, ByVal strPassword As String, ByVal iProductID As Integer) As clsInfoCheckOutput
        Dim pInput As clsInfoCheckInput
        Dim pService As SOLOXML.XmlLicenseService

        pInput = New clsInfoCheckInput

        pService = New SOLOXML.XmlLicenseService

        If pService Is Nothing Then Return Nothing

        ' The values must be set before GetXML is read, because GetXML builds its text from the
        ' current property values at the moment it is read.
        pInput.LicenseID = iLicenseID
        pInput.Password = strPassword
        pInput.ProductID = iProductID

        ' InfoCheck receives the XmlDocument itself, and the node it returns goes straight to the
        ' clsInfoCheckOutput constructor, which reads the reply fields as direct children of that
        ' node.
        m_pOutput = New clsInfoCheckOutput(pService.InfoCheck(pInput.GetXML))

        Return m_pOutput

    End Function

End Class

''' <summary>
''' Request object for the information query: three values held in fields and turned into a
''' LicenseInfoCheck XML document on demand by GetXML.
''' </summary>
Public Class clsInfoCheckInput
    Private m_LicenseID As Integer
    Private m_Password As String
    Private m_ProductID As Integer
    ''' <summary>
    ''' One XmlDocument per instance, reused by every GetXML read rather than created anew.
    ''' </summary>
    Private m_pXML As XmlDocument

    ''' <summary>
    ''' With these defaults, a request whose values the caller never sets carries ID 0, an empty
    ''' password and product 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        m_LicenseID = 0
        m_Password = ""
        m_ProductID = 0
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

    ''' <summary>
    ''' Builds the request by string concatenation, with child elements in the order LicenseID,
    ''' Password, ProductID, and then parses it. For example, ID 1234 and product 55 give
    ''' &lt;LicenseInfoCheck&gt;&lt;LicenseID&gt;1234&lt;/LicenseID&gt;&lt;Password&gt;...&lt;/Password&gt;&lt;ProductID&gt;55&lt;/ProductID&gt;&lt;/LicenseInfoCheck&gt;.
    ''' Each read reloads the same XmlDocument, so a document returned earlier changes when GetXML
    ''' is read again.
    ''' </summary>
    Public ReadOnly Property GetXML() As XmlDocument
        Get
            Dim strXML = "<LicenseInfoCheck>"

            ' InvariantCulture keeps the number free of culture-specific formatting, so the text
            ' is plain digits such as 1234 or -5 on every machine.
            strXML = strXML & "<LicenseID>" & LicenseID.ToString(CultureInfo.InvariantCulture) & "</LicenseID>"
            strXML = strXML & "<Password>" & Password & "</Password>"
            strXML = strXML & "<ProductID>" & ProductID.ToString(CultureInfo.InvariantCulture) & "</ProductID>"

            strXML = strXML & "</LicenseInfoCheck>"

            ' LoadXml replaces whatever content an earlier read left in the shared document before
            ' it is returned.
            m_pXML.LoadXml(strXML)

            Return m_pXML
        End Get
    End Property
End Class

''' <summary>
''' Read-only view of one information reply: the constructor copies each reply field into a private
''' field, and each property only returns that copy.
''' </summary>
Public Class clsInfoCheckOutput
    Private m_iResultCode As Integer
    Private m_iProductID As Integer
    Private m_iProdOptionID As Integer
    Private m_dtEnteredDate As DateTime
    Private m_strStatus As String
    Private m_iReplacedBy As Integer
    Private m_iRemainingActivations As Integer
    Private m_dtDownloadExpiration As DateTime
    Private m_strLicenseUpdate As String
    Private m_strCompany As String
    Private m_strFirstName As String
    Private m_strLastName As String
    Private m_strAddress1 As String
    Private m_strAddress2 As String
    Private m_strCity As String
    Private m_strStateProvince As String
    Private m_strPostalCode As String
    Private m_strCountry As String
    Private m_strEmail As String
    Private m_strPhone As String
    Private m_strFax As String

    ''' <summary>
    ''' Looks up each field with SelectSingleNode and a bare element name. As an XPath, that name is
    ''' relative to the passed node, so the reply elements must be its direct children. Numeric and
    ''' date fields are converted with the invariant culture, and text fields are kept as they
    ''' arrive. Fields are read in a fixed order, and the first lookup or conversion that throws
    ''' ends construction.
    ''' </summary>
    Public Sub New(ByVal m_pXML As XmlNode)
        Dim pVal As Object

        pVal = m_pXML.SelectSingleNode("ResultCode").InnerText
        ' Convert.ToInt32 parses the element text, so "42" becomes 42; text that is not an
        ' integer, including empty text, raises FormatException.
        If Not pVal Is Nothing Then m_iResultCode = Convert.ToInt32(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("ProductID").InnerText
        If Not pVal Is Nothing Then m_iProductID = Convert.ToInt32(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("ProdOptionID").InnerText
        If Not pVal Is Nothing Then m_iProdOptionID = Convert.ToInt32(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("ReplacedBy").InnerText
        If Not pVal Is Nothing Then m_iReplacedBy = Convert.ToInt32(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("RemainingActivations").InnerText
        If Not pVal Is Nothing Then m_iRemainingActivations = Convert.ToInt32(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("EnteredDate").InnerText
        ' Invariant-culture parsing reads the date text the same way whatever the machine's
        ' regional settings are; text that cannot be parsed raises FormatException.
        If Not pVal Is Nothing Then m_dtEnteredDate = Convert.ToDateTime(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("DownloadExpiration").InnerText
        If Not pVal Is Nothing Then m_dtDownloadExpiration = Convert.ToDateTime(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Status").InnerText
        ' Converting a String returns the same text, so these fields hold the element's InnerText
        ' unchanged, which is an empty string for an empty element.
        If Not pVal Is Nothing Then m_strStatus = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("LicenseUpdate").InnerText
        If Not pVal Is Nothing Then m_strLicenseUpdate = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Company").InnerText
        If Not pVal Is Nothing Then m_strCompany = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("FirstName").InnerText
        If Not pVal Is Nothing Then m_strFirstName = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("LastName").InnerText
        If Not pVal Is Nothing Then m_strLastName = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Address1").InnerText
        If Not pVal Is Nothing Then m_strAddress1 = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Address2").InnerText
        If Not pVal Is Nothing Then m_strAddress2 = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("City").InnerText
        If Not pVal Is Nothing Then m_strCity = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("StateProvince").InnerText
        If Not pVal Is Nothing Then m_strStateProvince = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("PostalCode").InnerText
        If Not pVal Is Nothing Then m_strPostalCode = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Country").InnerText
        If Not pVal Is Nothing Then m_strCountry = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Email").InnerText
        If Not pVal Is Nothing Then m_strEmail = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Phone").InnerText
        If Not pVal Is Nothing Then m_strPhone = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

        pVal = m_pXML.SelectSingleNode("Fax").InnerText
        If Not pVal Is Nothing Then m_strFax = Convert.ToString(pVal, CultureInfo.InvariantCulture)

        pVal = Nothing

    End Sub

    Public ReadOnly Property ResultCode() As Integer
        Get
            Return (m_iResultCode)
        End Get
    End Property

    Public ReadOnly Property ProductID() As Integer
        Get
            Return (m_iProductID)
        End Get
    End Property

    Public ReadOnly Property ProdOptionID() As Integer
        Get
            Return (m_iProdOptionID)
        End Get
    End Property

    Public ReadOnly Property EnteredDate() As DateTime
        Get
            Return (m_dtEnteredDate)
        End Get
    End Property

    Public ReadOnly Property DownloadExpiration() As DateTime
        Get
            Return (m_dtDownloadExpiration)
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return (m_strStatus)
        End Get
    End Property

    Public ReadOnly Property ReplacedBy() As Integer
        Get
            Return (m_iReplacedBy)
        End Get
    End Property

    Public ReadOnly Property RemainingActivations() As Integer
        Get
            Return (m_iRemainingActivations)
        End Get
    End Property

    Public ReadOnly Property LicenseUpdate() As String
        Get
            Return (m_strLicenseUpdate)
        End Get
    End Property

    ''' <summary>
    ''' Exposed as CompanyName, though it is filled from the Company element.
    ''' </summary>
    Public ReadOnly Property CompanyName() As String
        Get
            Return (m_strCompany)
        End Get
    End Property

    Public ReadOnly Property FirstName() As String
        Get
            Return (m_strFirstName)
        End Get
    End Property

    Public ReadOnly Property LastName() As String
        Get
            Return (m_strLastName)
        End Get
    End Property

    Public ReadOnly Property Address1() As String
        Get
            Return (m_strAddress1)
        End Get
    End Property

    Public ReadOnly Property Address2() As String
        Get
            Return (m_strAddress2)
        End Get
    End Property

    Public ReadOnly Property City() As String
        Get
            Return (m_strCity)
        End Get
    End Property

    Public ReadOnly Property StateProvince() As String
        Get
            Return (m_strStateProvince)
        End Get
    End Property

    Public ReadOnly Property PostalCode() As String
        Get
            Return (m_strPostalCode)
        End Get
    End Property

    ''' <summary>
    ''' Exposed as EmailAddress and filled from the Email element.
    ''' </summary>
    Public ReadOnly Property EmailAddress() As String
        Get
            Return (m_strEmail)
        End Get
    End Property

    Public ReadOnly Property Phone() As String
        Get
            Return (m_strPhone)
        End Get
    End Property

    Public ReadOnly Property Fax() As String
        Get
            Return (m_strFax)
        End Get
    End Property
End Class
End Namespace
