Imports DRALAVIA

Public Class UpdateCheckOutputTests

    ''' <summary>
    ''' Only ReleaseDate varies, and the root element is passed to the constructor.
    ''' </summary>
    Private Shared Function Reply(releaseDate As String) As XmlNode
        Dim doc As New XmlDocument()
        doc.LoadXml("<UpdateCheck><ResultCode>0</ResultCode><ProductID>1</ProductID><Status>Current</Status><ReplacedBy>7</ReplacedBy>" &
                    "<LicenseUpdate>NONE</LicenseUpdate><VersionString>4.2.1</VersionString><VersionLong>40201</VersionLong><ActionToTake>DOWNLOAD</ActionToTake>" &
                    "<URLInfo>http://localhost/info</URLInfo><URLFile>http://localhost/file.exe</URLFile>" &
                    "<LatestFreeVersion>4.2.0</LatestFreeVersion><ReleaseDate>" & releaseDate & "</ReleaseDate>" &
                    "<ShortMessage>New build</ShortMessage></UpdateCheck>")
        Return doc.DocumentElement
    End Function

    <Fact>
    Public Sub ParsesTheServersUpdateReply()
        ' The ISO text "2017-08-31T00:00:00" is parsed into a Date at midnight, which equals New
        ' Date(2017, 8, 31).
        Dim output As New clsUpdateCheckOutput(Reply("2017-08-31T00:00:00"))
        Assert.Equal(0, output.ResultCode)
        Assert.Equal(1, output.ProductID)
        ' VersionLong is read as the number 40201, separately from the "4.2.1" string.
        Assert.Equal(40201, output.VersionLong)
        Assert.Equal(7, output.ReplacedBy)
        Assert.Equal("DOWNLOAD", output.ActionToTake)
        Assert.Equal("4.2.0", output.LatestFreeVersion)
        ' URLFile comes back as a Uri, so it is compared with a Uri rather than with the raw text.
        Assert.Equal(New Uri("http://localhost/file.exe"), output.URLFile)
        Assert.Equal(New Date(2017, 8, 31), output.ReleaseDate)
    End Sub

End Class
