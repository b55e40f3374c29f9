Imports ServerIfCommon

Public Class MessageTests

    <Fact>
    Public Sub LicenceRequestSurvivesXmlRoundTrip()
        Dim request As New ADLicenseRequest()
        ' The US and S suffixes make UShort and Short literals, matching the field types so that
        ' Assert.Equal compares like with like.
        request.LoginRequest = New ADLoginRequest("user01", "pass01", "App", 12US, 3S, 4S, New Byte() {1, 2, 3, 4, 5, 6}, 1005S)
        request.LoginRequest.UsingLicenseNumberChkFlag = True
        request.Options.Add(New [Option](7, "seven", True))

        ' A serialize-and-deserialize round trip; the checks below cover every constructor
        ' argument, the flag set after construction and the option list.
        Dim back As ADLicenseRequest = ADLicenseRequest.XmlDeserialize(request.XmlSerialize())

        Assert.Equal("user01", back.LoginRequest.UserID)
        Assert.Equal("pass01", back.LoginRequest.Password)
        Assert.Equal("App", back.LoginRequest.ApplicationName)
        Assert.Equal(12US, back.LoginRequest.ApplicationID)
        Assert.Equal(3S, back.LoginRequest.ApplicationVersion)
        Assert.Equal(4S, back.LoginRequest.ApplicationRevision)
        Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6}, back.LoginRequest.MacAddress)
        Assert.Equal(1005S, back.LoginRequest.ClientDLLVersion)
        Assert.True(back.LoginRequest.UsingLicenseNumberChkFlag)
        Assert.Equal(7, back.Options.Single().OptionID)
    End Sub

    <Fact>
    Public Sub MalformedXmlGivesNothing()
        ' Truncated XML: XmlDeserialize on either type is expected to return Nothing rather than
        ' throw.
        Dim xml As String = "<ADLoginResponse><Status>tru"
        Assert.Null(ADLoginResponse.XmlDeserialize(xml))
        Assert.Null(ADLoginRequest.XmlDeserialize(xml))
    End Sub

End Class
