Imports CommonLibrary

''' <summary>
''' Checks ClientServerConnect against TinyServer listeners on the loopback address and against
''' TinyServer.DeadUrl addresses where no socket is open. ServerConnect is given two server URLs.
''' The tests check that it answers True and points WebReferences at the URL that responded, that it
''' moves on to the second URL when the first fails, and that it leaves WebReferences Nothing when
''' neither answers. They also check that LoginReconect turns False once its tries are used up, and
''' that a call through WebReferences posts the expected SOAP action and parameter.
''' </summary>
Public Class ConnectTests

    <Fact>
    Public Sub ServerConnectAnswersTrueAgainstListener()
        Using server As New TinyServer()
            Dim cs As New ClientServerConnect() With {.ServerUrl1 = server.Url, .ServerUrl2 = TinyServer.DeadUrl()}
            Assert.True(cs.ServerConnect(True))
            Assert.Equal(server.Url, cs.WebReferences.Url)
        End Using
    End Sub

    <Fact>
    Public Sub ServerConnectAnswersFalseWhereNothingListens()
        Dim cs As New ClientServerConnect() With {.ServerUrl1 = TinyServer.DeadUrl(), .ServerUrl2 = TinyServer.DeadUrl(), .ServerRetryinterval = 2}
        Assert.False(cs.ServerConnect(True))
        ' A failed connect leaves WebReferences Nothing, so a caller has to test ServerConnect's
        ' result before it calls through WebReferences.
        Assert.Null(cs.WebReferences)
    End Sub

    <Fact>
    Public Sub ServerConnectTriesSecondUrlWhenFirstFails()
        Using server As New TinyServer()
            Dim cs As New ClientServerConnect() With {.ServerUrl1 = TinyServer.DeadUrl(), .ServerUrl2 = server.Url}
            Assert.True(cs.ServerConnect(True))
            ' Exactly one request reaches the live listener, because the dead first URL refuses at
            ' the TCP level and never produces a recorded request.
            Assert.Single(server.Requests)
            Assert.Equal(server.Url, cs.WebReferences.Url)
        End Using
    End Sub

    <Fact>
    Public Sub LoginReconectGivesUpAgainstRefusingServer()
        Using server As New TinyServer()
            ' ServerUrl2 is left unset. With ServerRetryinterval at 3, the expected sequence is
            ' True, True, then False on the third LoginReconect call.
            Dim cs As New ClientServerConnect() With {.ServerUrl1 = server.Url, .ServerRetryinterval = 3}
            Assert.True(cs.ServerConnect(True))
            ' The callers loop while LoginReconect is True: it must turn False once the tries are used up.
            Assert.True(cs.LoginReconect())
            Assert.True(cs.LoginReconect())
            Assert.False(cs.LoginReconect())
        End Using
    End Sub

    <Fact>
    Public Sub WebServiceCallGoesOverSoapToTheAnsweringUrl()
        Using server As New TinyServer()
            ' The reply is a fixed SOAP envelope whose ADLoginResult is REPLY, so ADLogin only
            ' returns REPLY if the client parses the response body.
            server.Reply = Function(request) "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" &
                "<soap:Body><ADLoginResponse xmlns=""http://tempuri.org/""><ADLoginResult>REPLY</ADLoginResult></ADLoginResponse></soap:Body></soap:Envelope>"
            Dim cs As New ClientServerConnect() With {.ServerUrl1 = TinyServer.DeadUrl(), .ServerUrl2 = server.Url}
            Assert.True(cs.ServerConnect(True))

            Assert.Equal("REPLY", cs.WebReferences.ADLogin("A1B2"))

            Dim post As String = server.Requests.Last()
            ' The quoted action name is looked for in the raw request text, where it appears as
            ' the SOAPAction header value.
            Assert.Contains("""http://tempuri.org/ADLogin""", post)
            ' The argument travels as an element named pData inside the SOAP body.
            Assert.Contains("<pData>A1B2</pData>", post)
        End Using
    End Sub

End Class
