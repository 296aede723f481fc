Imports System.Net
Imports DRALAVIA

Public Class LicenseServiceTests

    <Fact>
    Public Sub UpdateCheckReportsTheRefusalAsNoAnswer()
        ' CheckForUpdates turns the refused request into Nothing.
        Assert.Null(clsUpdateCheck.CheckForUpdates(61646735, "pw", 1, "DRALAVIA", "en", False, "5.0.0.0"))
    End Sub

    <Fact>
    Public Sub InfoCheckLetsTheRefusalThrough()
        ' GetLicenseInfo lets the same refusal escape as a WebException.
        Assert.Throws(Of WebException)(Function() New clsInfoCheck().GetLicenseInfo(61646735, "pw", 1))
    End Sub

End Class
