Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' A listener on 127.0.0.1 for the tests: answers every HTTP request with 200 and the body Reply gives,
''' and keeps the request texts.
''' </summary>
Friend Class TinyServer
    Implements IDisposable

    ''' <summary>
    ''' Port 0 makes the operating system choose a free port, so each test gets its own listener;
    ''' Url reads the chosen port back from LocalEndpoint.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' Filled by the Serve thread under a SyncLock on the list itself; the tests read it after
    ''' their calls have returned.
    ''' </summary>
    Public ReadOnly Requests As New List(Of String)
    ''' <summary>
    ''' Receives the whole request text, headers and body, and returns the response body; unless a
    ''' test replaces it, the body is "ok".
    ''' </summary>
    Public Reply As Func(Of String, String) = Function(request) "ok"

    Public Sub New()
        listener.Start()
        ' A background thread does not keep the test process alive while it is blocked in
        ' AcceptTcpClient.
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/Service.asmx"
        End Get
    End Property

    ''' <summary>A URL where nothing listens.</summary>
    Public Shared Function DeadUrl() As String
        ' Binding port 0 and stopping at once yields a port number with nothing listening on it by
        ' the time the URL is returned, so connecting to it is refused.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return "http://127.0.0.1:" & port & "/Service.asmx"
    End Function

    ''' <summary>
    ''' Connections are served one after another on this single thread. Once Dispose stops the
    ''' listener, AcceptTcpClient throws, the empty Catch takes the exception and the thread ends.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim request As String = ReadRequest(stream)
                    SyncLock Requests
                        Requests.Add(request)
                    End SyncLock
                    Dim body As Byte() = Encoding.UTF8.GetBytes(Reply(request))
                    ' Content-Length counts the UTF-8 bytes of the body, not its characters.
                    ' Connection: close matches the Using block, which closes the socket after
                    ' this one response.
                    Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf &
                                                                 "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                End Using
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads until the headers and Content-Length bytes of body have arrived, or until the client
    ''' closes, and returns everything read as text.
    ''' </summary>
    Private Shared Function ReadRequest(stream As NetworkStream) As String
        Dim data As New MemoryStream()
        Dim buffer(4095) As Byte
        Dim continued As Boolean = False
        Do
            ' Every pass decodes all the bytes gathered so far and looks again for the blank line
            ' that ends the headers.
            Dim text As String = Encoding.UTF8.GetString(data.ToArray())
            Dim headerEnd As Integer = text.IndexOf(vbCrLf & vbCrLf)
            If headerEnd >= 0 Then
                Dim length As Integer = 0
                For Each line As String In text.Substring(0, headerEnd).Split(New String() {vbCrLf}, StringSplitOptions.None)
                    ' 15 is the length of "Content-Length:". For example, "Content-Length: 42"
                    ' gives 42 once the space is trimmed.
                    If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15).Trim())
                    ' A client that sends this header waits for an interim 100 reply before it
                    ' sends the body. The flag makes sure it is sent only once, because the
                    ' headers are scanned again on every pass.
                    If line.StartsWith("Expect: 100-continue", StringComparison.OrdinalIgnoreCase) AndAlso Not continued Then
                        Dim go As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                        stream.Write(go, 0, go.Length)
                        continued = True
                    End If
                Next
                ' Compares bytes with bytes: the header bytes including the four-byte CRLFCRLF,
                ' plus the body length. For example, 120 header bytes plus 4 plus 42 means 166
                ' bytes must have been read.
                If data.Length >= Encoding.UTF8.GetByteCount(text.Substring(0, headerEnd + 4)) + length Then Return text
            End If
            Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
            ' A read of zero means the client closed its side, so whatever text has arrived is
            ' returned.
            If n = 0 Then Return text
            data.Write(buffer, 0, n)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
