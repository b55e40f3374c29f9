' STAND-IN: the licence web service that the client in CommonLibrary.SCNetworkProtect calls. The real
' service can't be had; this is a replacement that ALWAYS REFUSES. It listens on 127.0.0.1 only and answers
' the client's SOAP 1.1 calls on the wire, each request and reply being the same encrypted ServerIfCommon XML
' the client sends and reads (Licensing's RegistryCipher, TripleDES with the settings' IV and Key):
' - every licence call (ADLogin, ADLicenseRequest, GetOneOptionLicense) is refused with a server message;
'   ADLicenseReturn and ReturnOneOptionLicense answer that there is nothing to return;
' - GetClientDllVersion and CheckClientDllUpdate answer from NewestClientDllVersion (this stand-in's own
'   setting), compared with the version the client sends.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports ServerIfCommon

Public Class Server
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const RefusedMsg As String = "Licence refused: this licence server is a stand-in and grants no licence."
    Private Const NothingToReturnMsg As String = "Nothing to return: this licence server is a stand-in and has lent no licence."
    ''' <summary>Refusal code sent as ADLoginResponse.RetCode (negative: not a success and not a connection error).</summary>
    Public Const RefusedRetCode As Integer = -11

    ''' <summary>Newest client DLL version this server offers (the client's form: major * 1000 + minor).</summary>
    Public NewestClientDllVersion As Short = 1000

    Private _listener As HttpListener
    Private _thread As Thread
    Private _cipher As Licensing.RegistryCipher

    ''' <summary>Starts listening on 127.0.0.1:port (0: a free port) and returns the service address.</summary>
    Public Function Start(ByVal port As Integer) As String
        If port = 0 Then
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
        End If
        _listener = New HttpListener()
        _listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        _listener.Start()
        _thread = New Thread(AddressOf Listen)
        _thread.IsBackground = True
        _thread.Start()
        Return "http://127.0.0.1:" & port & "/SCNetworkProtect.asmx"
    End Function

    Public Sub [Stop]()
        If _listener IsNot Nothing Then
            _listener.Close()
            _listener = Nothing
        End If
    End Sub

    Private Sub Listen()
        Dim listener As HttpListener = _listener
        While listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.Error.WriteLine("licence server stand-in: " & ex.Message)
            End Try
        End While
    End Sub

    ''' <summary>Reads one SOAP call (the first element in Body names the method, its first child holds the
    ''' string argument) and writes the reply envelope (MethodResponse/MethodResult in the call's namespace).</summary>
    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim status As Integer = 200
        If ctx.Request.HttpMethod <> "POST" Then
            WriteBody(ctx, 200, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes("licence server stand-in (always refuses)"))
            Return
        End If
        Dim doc As New XmlDocument()
        Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            doc.LoadXml(reader.ReadToEnd())
        End Using
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        Dim callNode As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns), XmlElement)
        Dim argNode As XmlNode = callNode.SelectSingleNode("*")
        Dim arg As String = If(argNode Is Nothing, "", argNode.InnerText)

        Dim reply As New MemoryStream()
        Using w As XmlWriter = XmlWriter.Create(reply, New XmlWriterSettings() With {.Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            Try
                Dim result As String = Handle(callNode.LocalName, arg)
                Console.WriteLine(callNode.LocalName)
                w.WriteStartElement(callNode.LocalName & "Response", callNode.NamespaceURI)
                w.WriteElementString(callNode.LocalName & "Result", callNode.NamespaceURI, result)
                w.WriteEndElement()
            Catch ex As Exception
                Console.WriteLine(callNode.LocalName & ": fault: " & ex.Message)
                status = 500
                w.WriteStartElement("soap", "Fault", SoapNs)
                w.WriteElementString("faultcode", "soap:Server")
                w.WriteElementString("faultstring", ex.Message)
                w.WriteElementString("detail", "")
                w.WriteEndElement()
            End Try
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        WriteBody(ctx, status, "text/xml; charset=utf-8", reply.ToArray())
    End Sub

    Private Shared Sub WriteBody(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal bytes As Byte())
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.OutputStream.Close()
    End Sub

    ''' <summary>Answers one call: decrypts and reads the request, returns the encrypted reply.</summary>
    Private Function Handle(ByVal method As String, ByVal arg As String) As String
        Select Case method
            Case "GetClientDllVersion"
                Read(Of GetClientDllVersionRequest)(arg, AddressOf GetClientDllVersionRequest.XmlDeserialize)
                Return Encrypt(New GetClientDllVersionResponse(NewestClientDllVersion).XmlSerialize())
            Case "CheckClientDllUpdate"
                Dim request As CheckClientDllUpdateRequest = Read(Of CheckClientDllUpdateRequest)(arg, AddressOf CheckClientDllUpdateRequest.XmlDeserialize)
                Return Encrypt(New CheckClientDllUpdateResponse(If(NewestClientDllVersion > request.LocalVersion, 1, 0)).XmlSerialize())
            Case "ADLogin"
                Read(Of ADLoginRequest)(arg, AddressOf ADLoginRequest.XmlDeserialize)
                Return Encrypt(LoginRefused().XmlSerialize())
            Case "ADLicenseRequest"
                Read(Of ADLicenseRequest)(arg, AddressOf ADLicenseRequest.XmlDeserialize)
                Dim response As New ADLicenseResponse()
                response.LoginResponse = LoginRefused()
                response.ServerMsg = RefusedMsg
                response.LicenseCode.ServerMsg = RefusedMsg
                Return Encrypt(response.XmlSerialize())
            Case "ADLicenseReturn"
                Read(Of ADLicenseReturnRequest)(arg, AddressOf ADLicenseReturnRequest.XmlDeserialize)
                Dim response As New ADLicenseReturnResponse()
                response.LoginResponse = LoginRefused()
                response.LoginResponse.ServerMsg = NothingToReturnMsg
                response.LicenseReturnResponse.ServerMsg = NothingToReturnMsg
                Return Encrypt(response.XmlSerialize())
            Case "GetOneOptionLicense"
                Read(Of GetOneOptionLicenseRequest)(arg, AddressOf GetOneOptionLicenseRequest.XmlDeserialize)
                Dim response As New GetOneOptionLicenseResponse()
                response.Status = False
                response.ServerMsg = RefusedMsg
                Return Encrypt(response.XmlSerialize())
            Case "ReturnOneOptionLicense"
                Read(Of ReturnOneOptionLicenseRequest)(arg, AddressOf ReturnOneOptionLicenseRequest.XmlDeserialize)
                Dim response As New ReturnOneOptionLicenseResponse()
                response.ServerMsg = NothingToReturnMsg
                Return Encrypt(response.XmlSerialize())
        End Select
        Throw New InvalidOperationException("unknown call " & method)
    End Function

    Private Shared Function LoginRefused() As ADLoginResponse
        Dim response As New ADLoginResponse()
        response.Status = False
        response.SQLServerConErr = False
        response.RetCode = RefusedRetCode
        response.ServerMsg = RefusedMsg
        Return response
    End Function

    Private Function Read(Of T As Class)(ByVal arg As String, ByVal deserialize As Func(Of String, T)) As T
        Dim request As T = deserialize(Decrypt(arg))
        If request Is Nothing Then Throw New InvalidDataException("unreadable " & GetType(T).Name)
        Return request
    End Function

    Private Function Decrypt(ByVal arg As String) As String
        Return Cipher().DecryptText(arg)
    End Function

    Private Function Encrypt(ByVal xml As String) As String
        Return Cipher().EncryptText(xml)
    End Function

    ''' <summary>The client's transport cipher: RegistryCipher, TripleDES, with the settings' IV and Key.</summary>
    Private Function Cipher() As Licensing.RegistryCipher
        If _cipher Is Nothing Then
            _cipher = New Licensing.RegistryCipher(Licensing.RegistryCipher.CryptoConfigEnum.TripleDES)
            _cipher.IV = Licensing.AppSettings.IV
            _cipher.Key = Licensing.AppSettings.Key
        End If
        Return _cipher
    End Function
End Class
